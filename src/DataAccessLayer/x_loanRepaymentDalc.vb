Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access helpers for the x_loanRepayment table. Each operation has one full
	''' overload that does the work, and a group of shorter overloads that fill in the missing
	''' arguments and forward to it. Rows are mapped to and from x_loanRepayment objects. An empty
	''' or Nothing connection string name always falls back to ConfigManager.ConnectionStringName.
	''' </summary>
	Public Class x_loanRepaymentDalc
		#Region "Insert Methods"

        ''' <summary>
        ''' Forwards to the full Insert overload with no transaction and the default connection. The
        ''' generated identity is written into a local variable and then discarded, so callers that
        ''' need the new key must use an overload with a ByRef loanRepaymentID.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_loanrepayment As x_loanRepayment)
            Dim loanRepaymentID As Integer = 0
            Insert(x_loanrepayment, Nothing, String.Empty, loanRepaymentID)
        End Sub
		
		''' <summary>
		''' Same as the parameterless form, but runs against the named connection string. The new
		''' identity is discarded here as well.
		''' </summary>
		Public Shared Sub Insert(ByVal x_loanrepayment As x_loanRepayment, ByVal connectionStringName As String)
            Dim loanRepaymentID As Integer = 0
            Insert(x_loanrepayment, Nothing, connectionStringName, loanRepaymentID)
        End Sub

        ''' <summary>
        ''' Returns the new row's identity through loanRepaymentID. It uses the default connection
        ''' and no transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_loanrepayment As x_loanRepayment, ByRef loanRepaymentID As Integer)
            Insert(x_loanrepayment, Nothing, String.Empty, loanRepaymentID)
        End Sub
		
		''' <summary>
		''' Returns the new identity through loanRepaymentID, using the named connection string and
		''' no transaction.
		''' </summary>
		Public Shared Sub Insert(ByVal x_loanrepayment As x_loanRepayment, ByVal connectionStringName As String, ByRef loanRepaymentID As Integer)
            Insert(x_loanrepayment, Nothing, connectionStringName, loanRepaymentID)
        End Sub
		
		''' <summary>
		''' Enlists the insert in the caller's transaction and passes back the new identity. The
		''' caller keeps ownership of the transaction: this method never commits, rolls back or
		''' closes it.
		''' </summary>
		Public Shared Sub Insert(ByVal x_loanrepayment As x_loanRepayment, ByVal transaction As DbTransaction, ByRef loanRepaymentID As Integer)
            Insert(x_loanrepayment, transaction, String.Empty, loanRepaymentID)
        End Sub

        ''' <summary>
        ''' Inserts inside the caller's transaction on the named connection and discards the
        ''' generated identity.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_loanrepayment As x_loanRepayment, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim loanRepaymentID As Integer = 0
            Insert(x_loanrepayment, transaction, connectionStringName, loanRepaymentID)
        End Sub
		
		''' <summary>
		''' Inserts inside the caller's transaction using the default connection string, and
		''' discards the identity.
		''' </summary>
		Public Shared Sub Insert(ByVal x_loanrepayment As x_loanRepayment, ByVal transaction As DbTransaction)
            Dim loanRepaymentID As Integer = 0
            Insert(x_loanrepayment, transaction, String.Empty, loanRepaymentID)
        End Sub
		
		''' <summary>
		''' Builds a parameterised INSERT that covers all twenty writable columns and appends a
		''' SELECT of the new identity. The scalar result of that batch is stored in
		''' loanRepaymentID. loanRepaymentID itself is not in the column list, so the database
		''' assigns it.
		''' </summary>
		Public Shared Sub Insert(ByVal x_loanrepayment As x_loanRepayment, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef loanRepaymentID As Integer)
						
			Dim db As Database
			' An empty or Nothing name selects the configured default connection string. Any other
			' value is used as a connection string name.
			If String.IsNullOrEmpty(connectionStringName) Then
	  db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder
            ' The column order here must match the placeholder order built below, because the
            ' VALUES list is positional. Adding a column means adding it in three places: this
            ' list, a placeholder and an AddInParameter call.
            sqlCommand.Append("insert into x_loanRepayment(")
            sqlCommand.Append("[TransactionDate], [AccountId], [ModeOfTransactionCode], [PrincipalAmount], [InterestAmount], [AccumulatedInterestAmount], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [DebitAccountId], [ApplicableInterestRate], [CalculatedAccInt], [AccIntUptoDate], [PenalIntAmount], [IntOnIntAmount], [AgentClientId], [Remark]")
            sqlCommand.Append(") values( ")
            ' The first placeholder has no leading comma and every later one starts with ",".
            ' Inserting a column ahead of TransactionDate therefore means moving the comma rule as
            ' well.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("TransactionDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ModeOfTransactionCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PrincipalAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InterestAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccumulatedInterestAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DebitAccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ApplicableInterestRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CalculatedAccInt"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccIntUptoDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PenalIntAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IntOnIntAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AgentClientId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Remark"))
            sqlCommand.Append(")")
            ' The SELECT runs in the same batch as the INSERT, so scope_identity() returns the
            ' identity generated by this statement. ExecuteScalar then reads it as the first
            ' column of the first result row.
            sqlCommand.Append(" select scope_identity()")
	  ' The text is sent as a plain SQL command. All values travel as parameters, so none of them
	  ' are spliced into the SQL text.
	  dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' val is reused for every parameter. Each branch below assigns it before its
            ' AddInParameter call, so no value carries over from the previous column.
            Dim val As Object = Nothing
            ' Date columns treat both Nothing and DateTime.MinValue as "no value" and store NULL.
            ' For example, a TransactionDate of 0001-01-01 is written as NULL, not as that date.
            If x_loanrepayment.TransactionDate IsNot Nothing AndAlso x_loanrepayment.TransactionDate.Value <> DateTime.MinValue Then
                val = x_loanrepayment.TransactionDate
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, val)
			
            ' Integer columns store NULL only when the property is Nothing. Unlike Update, Insert
            ' passes Integer.MinValue through as an ordinary number.
            If x_loanrepayment.AccountId IsNot Nothing Then
                val = x_loanrepayment.AccountId
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, val)
			
            If x_loanrepayment.ModeOfTransactionCode IsNot Nothing Then
                val = x_loanrepayment.ModeOfTransactionCode
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, val)
			
            ' Decimal columns follow the same rule as integers: only Nothing becomes NULL here.
            ' Decimal.MinValue is sent as a real value, whereas Update would turn it into NULL.
            If x_loanrepayment.PrincipalAmount IsNot Nothing Then
                val = x_loanrepayment.PrincipalAmount
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, val)
			
            If x_loanrepayment.InterestAmount IsNot Nothing Then
                val = x_loanrepayment.InterestAmount
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, val)
			
            If x_loanrepayment.AccumulatedInterestAmount IsNot Nothing Then
                val = x_loanrepayment.AccumulatedInterestAmount
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccumulatedInterestAmount"), DbType.Decimal, val)
			
            If x_loanrepayment.EnteredBy IsNot Nothing Then
                val = x_loanrepayment.EnteredBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, val)
			
            If x_loanrepayment.PassedBy IsNot Nothing Then
                val = x_loanrepayment.PassedBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, val)
			
            If x_loanrepayment.CreatedBy IsNot Nothing Then
                val = x_loanrepayment.CreatedBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
			
            If x_loanrepayment.CreatedOn IsNot Nothing AndAlso x_loanrepayment.CreatedOn.Value <> DateTime.MinValue Then
                val = x_loanrepayment.CreatedOn
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
			
            If x_loanrepayment.LastModifiedBy IsNot Nothing Then
                val = x_loanrepayment.LastModifiedBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
			
            If x_loanrepayment.LastModifiedOn IsNot Nothing AndAlso x_loanrepayment.LastModifiedOn.Value <> DateTime.MinValue Then
                val = x_loanrepayment.LastModifiedOn
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)
			
            If x_loanrepayment.DebitAccountId IsNot Nothing Then
                val = x_loanrepayment.DebitAccountId
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountId"), DbType.Int32, val)
			
            If x_loanrepayment.ApplicableInterestRate IsNot Nothing Then
                val = x_loanrepayment.ApplicableInterestRate
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableInterestRate"), DbType.Decimal, val)
			
            If x_loanrepayment.CalculatedAccInt IsNot Nothing Then
                val = x_loanrepayment.CalculatedAccInt
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CalculatedAccInt"), DbType.Decimal, val)
			
            If x_loanrepayment.AccIntUptoDate IsNot Nothing AndAlso x_loanrepayment.AccIntUptoDate.Value <> DateTime.MinValue Then
                val = x_loanrepayment.AccIntUptoDate
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccIntUptoDate"), DbType.DateTime, val)
			
            If x_loanrepayment.PenalIntAmount IsNot Nothing Then
                val = x_loanrepayment.PenalIntAmount
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PenalIntAmount"), DbType.Decimal, val)
			
            If x_loanrepayment.IntOnIntAmount IsNot Nothing Then
                val = x_loanrepayment.IntOnIntAmount
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IntOnIntAmount"), DbType.Decimal, val)
			
            If x_loanrepayment.AgentClientId IsNot Nothing Then
                val = x_loanrepayment.AgentClientId
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, val)
			
            ' Remark is NULL only when the property is Nothing. An empty string is stored as an
            ' empty string.
            If x_loanrepayment.Remark IsNot Nothing Then
                val = x_loanrepayment.Remark
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remark"), DbType.String, val)
			
			Try
				' Without a transaction the database object runs the command on a connection it
				' chooses itself. With a transaction, the command must run on that transaction's
				' connection.
				If transaction Is Nothing Then
					' The identity value is converted to Integer with CType. A result of 42
					' arrives as a numeric value and leaves as the Integer 42 in the ByRef
					' argument.
					loanRepaymentID = CType(db.ExecuteScalar(dbCommand), Integer)
				Else
					loanRepaymentID = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
				End If				
			Catch ex As Exception
			   Throw ex
			Finally
				' The connection is closed only when no transaction was supplied. A caller's
				' transaction still needs its open connection to commit or roll back, so it is
				' left alone.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
			
		End Sub	
			
		#End Region
		
		#Region "Update Methods"
		
		''' <summary>
		''' Updates the row whose loanRepaymentID matches the object's key, using the default
		''' connection and no transaction. It returns the number of rows affected, or 0 when no
		''' property is set.
		''' </summary>
		Public Shared Function Update(ByVal x_loanrepayment As x_loanRepayment) As Integer
            Dim ret As Integer = Update(x_loanrepayment, Nothing, Nothing, String.Empty)
			Return ret
        End Function

		''' <summary>
		''' Updates by key inside the caller's transaction, using the default connection string.
		''' </summary>
		Public Shared Function Update(ByVal x_loanrepayment As x_loanRepayment, ByVal transaction As DbTransaction) As Integer
            Dim ret As Integer = Update(x_loanrepayment, Nothing, transaction, String.Empty)
			Return ret
        End Function
		
		''' <summary>
		''' Updates by key inside the caller's transaction, on the named connection string.
		''' </summary>
		Public Shared Function Update(ByVal x_loanrepayment As x_loanRepayment, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim ret As Integer = Update(x_loanrepayment, Nothing, transaction, connectionStringName)
			Return ret
        End Function

		
		''' <summary>
		''' criteria replaces the key match. It is a complete SQL condition that is placed after
		''' WHERE as written, and the object's loanRepaymentID is then ignored.
		''' </summary>
		Public Shared Function Update(ByVal x_loanrepayment As x_loanRepayment, ByVal criteria As String) As Integer
            Dim ret As Integer = Update(x_loanrepayment, criteria, Nothing, String.Empty)
			Return ret
        End Function

		
		''' <summary>
		''' Updates the rows matched by criteria, on the named connection string, outside any
		''' transaction.
		''' </summary>
		Public Shared Function Update(ByVal x_loanrepayment As x_loanRepayment, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim ret As Integer = Update(x_loanrepayment, criteria, Nothing, connectionStringName)
            Return ret
        End Function


		''' <summary>
		''' Updates the rows matched by criteria, inside the caller's transaction, using the default
		''' connection.
		''' </summary>
		Public Shared Function Update(ByVal x_loanrepayment As x_loanRepayment, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim ret As Integer = Update(x_loanrepayment, criteria, transaction, String.Empty)
			Return ret
        End Function
		
		''' <summary>
		''' Builds a partial UPDATE. Only properties that are not Nothing appear in the SET clause,
		''' so a Nothing property leaves its column unchanged in the database. To clear a column,
		''' set the property to its type's MinValue sentinel.
		''' </summary>
		Public Shared Function Update(ByVal x_loanrepayment As x_loanRepayment, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            ' First pass: builds the SET assignments. Example: if only PrincipalAmount and Remark
            ' are set, the builder ends up holding "PrincipalAmount = p1, Remark = p2". Here p1
            ' and p2 are the names from BuildParameterName, such as @PrincipalAmount on SQL
            ' Server.
            If x_loanrepayment.TransactionDate IsNot Nothing Then
                ' A separator is added only when an earlier assignment is already present. This is
                ' why the "update ... set" prefix must not be added until the loop is finished.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If
            If x_loanrepayment.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If x_loanrepayment.ModeOfTransactionCode IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ModeOfTransactionCode = {0}", db.BuildParameterName("ModeOfTransactionCode"))
            End If
            If x_loanrepayment.PrincipalAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PrincipalAmount = {0}", db.BuildParameterName("PrincipalAmount"))
            End If
            If x_loanrepayment.InterestAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
            End If
            If x_loanrepayment.AccumulatedInterestAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccumulatedInterestAmount = {0}", db.BuildParameterName("AccumulatedInterestAmount"))
            End If
            If x_loanrepayment.EnteredBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            If x_loanrepayment.PassedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If
            If x_loanrepayment.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_loanrepayment.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_loanrepayment.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_loanrepayment.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If x_loanrepayment.DebitAccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DebitAccountId = {0}", db.BuildParameterName("DebitAccountId"))
            End If
            If x_loanrepayment.ApplicableInterestRate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ApplicableInterestRate = {0}", db.BuildParameterName("ApplicableInterestRate"))
            End If
            If x_loanrepayment.CalculatedAccInt IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CalculatedAccInt = {0}", db.BuildParameterName("CalculatedAccInt"))
            End If
            If x_loanrepayment.AccIntUptoDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccIntUptoDate = {0}", db.BuildParameterName("AccIntUptoDate"))
            End If
            If x_loanrepayment.PenalIntAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PenalIntAmount = {0}", db.BuildParameterName("PenalIntAmount"))
            End If
            If x_loanrepayment.IntOnIntAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IntOnIntAmount = {0}", db.BuildParameterName("IntOnIntAmount"))
            End If
            If x_loanrepayment.AgentClientId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AgentClientId = {0}", db.BuildParameterName("AgentClientId"))
            End If
            If x_loanrepayment.Remark IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remark = {0}", db.BuildParameterName("Remark"))
            End If

            ' When every property is Nothing there is nothing to set. The method returns 0 without
            ' creating a command or touching the database, whatever criteria says.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Without criteria the statement targets a single row by key. That key is bound
            ' further down from the object's loanRepaymentID.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  loanRepaymentID = {0}", db.BuildParameterName("loanRepaymentID"))
            Else
                ' The criteria text goes into the statement exactly as written. Any values inside
                ' it are literal SQL, not parameters.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix is added last, after the emptiness check and the comma logic, both of
            ' which rely on the builder holding only assignments.
            sqlCommand.Insert(0, "update x_loanRepayment set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Second pass: adds one parameter for each placeholder written above. The conditions
            ' must be the same Nothing checks as in the first pass, or the command will have
            ' placeholders without values, or values without placeholders.
            If x_loanrepayment.TransactionDate IsNot Nothing Then
                ' DateTime.MinValue means "set this column to NULL". Any other date is written as
                ' it stands.
                If x_loanrepayment.TransactionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_loanrepayment.TransactionDate)
                End If
            End If
            If x_loanrepayment.AccountId IsNot Nothing Then
                ' Integer.MinValue is the NULL sentinel for integer columns. For example, setting
                ' AccountId to Integer.MinValue produces "AccountId = p", with p bound to DBNull.
                If x_loanrepayment.AccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_loanrepayment.AccountId)
                End If
            End If
            If x_loanrepayment.ModeOfTransactionCode IsNot Nothing Then
                If x_loanrepayment.ModeOfTransactionCode.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_loanrepayment.ModeOfTransactionCode)
                End If
            End If
            If x_loanrepayment.PrincipalAmount IsNot Nothing Then
                ' Decimal.MinValue is the NULL sentinel for decimal columns. Any other amount,
                ' including 0, is written as it stands.
                If x_loanrepayment.PrincipalAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, x_loanrepayment.PrincipalAmount)
                End If
            End If
            If x_loanrepayment.InterestAmount IsNot Nothing Then
                If x_loanrepayment.InterestAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, x_loanrepayment.InterestAmount)
                End If
            End If
            If x_loanrepayment.AccumulatedInterestAmount IsNot Nothing Then
                If x_loanrepayment.AccumulatedInterestAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccumulatedInterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccumulatedInterestAmount"), DbType.Decimal, x_loanrepayment.AccumulatedInterestAmount)
                End If
            End If
            If x_loanrepayment.EnteredBy IsNot Nothing Then
                If x_loanrepayment.EnteredBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_loanrepayment.EnteredBy)
                End If
            End If
            If x_loanrepayment.PassedBy IsNot Nothing Then
                If x_loanrepayment.PassedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_loanrepayment.PassedBy)
                End If
            End If
            If x_loanrepayment.CreatedBy IsNot Nothing Then
                If x_loanrepayment.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_loanrepayment.CreatedBy)
                End If
            End If
            If x_loanrepayment.CreatedOn IsNot Nothing Then
                If x_loanrepayment.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_loanrepayment.CreatedOn)
                End If
            End If
            If x_loanrepayment.LastModifiedBy IsNot Nothing Then
                If x_loanrepayment.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_loanrepayment.LastModifiedBy)
                End If
            End If
            If x_loanrepayment.LastModifiedOn IsNot Nothing Then
                If x_loanrepayment.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_loanrepayment.LastModifiedOn)
                End If
            End If
            If x_loanrepayment.DebitAccountId IsNot Nothing Then
                If x_loanrepayment.DebitAccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountId"), DbType.Int32, x_loanrepayment.DebitAccountId)
                End If
            End If
            If x_loanrepayment.ApplicableInterestRate IsNot Nothing Then
                If x_loanrepayment.ApplicableInterestRate.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableInterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableInterestRate"), DbType.Decimal, x_loanrepayment.ApplicableInterestRate)
                End If
            End If
            If x_loanrepayment.CalculatedAccInt IsNot Nothing Then
                If x_loanrepayment.CalculatedAccInt.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CalculatedAccInt"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CalculatedAccInt"), DbType.Decimal, x_loanrepayment.CalculatedAccInt)
                End If
            End If
            If x_loanrepayment.AccIntUptoDate IsNot Nothing Then
                If x_loanrepayment.AccIntUptoDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccIntUptoDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccIntUptoDate"), DbType.DateTime, x_loanrepayment.AccIntUptoDate)
                End If
            End If
            If x_loanrepayment.PenalIntAmount IsNot Nothing Then
                If x_loanrepayment.PenalIntAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PenalIntAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PenalIntAmount"), DbType.Decimal, x_loanrepayment.PenalIntAmount)
                End If
            End If
            If x_loanrepayment.IntOnIntAmount IsNot Nothing Then
                If x_loanrepayment.IntOnIntAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntOnIntAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntOnIntAmount"), DbType.Decimal, x_loanrepayment.IntOnIntAmount)
                End If
            End If
            If x_loanrepayment.AgentClientId IsNot Nothing Then
                If x_loanrepayment.AgentClientId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, x_loanrepayment.AgentClientId)
                End If
            End If
            ' Remark has no sentinel. A non-Nothing string, even an empty one, is always written
            ' as given, so this method can never set Remark to NULL.
            If x_loanrepayment.Remark IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remark"), DbType.String, x_loanrepayment.Remark)
            End If
            ' The key parameter is bound only in the no-criteria case, which matches the WHERE
            ' clause chosen earlier.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("loanRepaymentID"), DbType.Int32, x_loanrepayment.loanRepaymentID)
            End If

            Try
                ' ExecuteNonQuery returns the number of rows the UPDATE changed. A key that no row
                ' has gives 0.
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If				
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when the command did not use the
                ' caller's transaction.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
			
        End Function

		
		#End Region
		
		#Region "Delete Methods"

        ''' <summary>
        ''' Deletes the row whose key equals the object's loanRepaymentID, using the default
        ''' connection and no transaction. It returns the number of rows deleted.
        ''' </summary>
        Public Shared Function Delete(ByVal x_loanrepayment As x_loanRepayment) As Integer
            Dim ret As Integer = Delete(x_loanrepayment, Nothing, Nothing, String.Empty)
            Return ret
        End Function
		
		''' <summary>
		''' Deletes by key inside the caller's transaction, using the default connection string.
		''' </summary>
		Public Shared Function Delete(ByVal x_loanrepayment As x_loanRepayment, ByVal transaction As DbTransaction) As Integer
            Dim ret As Integer = Delete(x_loanrepayment, Nothing, transaction, String.Empty)
            Return ret
        End Function
		
		''' <summary>
		''' Deletes by key inside the caller's transaction, on the named connection string.
		''' </summary>
		Public Shared Function Delete(ByVal x_loanrepayment As x_loanRepayment, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim ret As Integer = Delete(x_loanrepayment, Nothing, transaction, connectionStringName)
			Return ret
        End Function

		
		''' <summary>
		''' Deletes every row matched by criteria and passes Nothing as the entity. A Nothing or
		''' empty criteria therefore falls into the key path and fails there, because it reads the
		''' key from that Nothing entity.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim ret As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return ret
        End Function
		
		''' <summary>
		''' Deletes by criteria on the named connection string, outside any transaction.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim ret As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return ret
        End Function
		
		''' <summary>
		''' Deletes by criteria inside the caller's transaction, using the default connection
		''' string.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim ret As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return ret
        End Function

        ''' <summary>
        ''' Builds a DELETE that matches either the object's key or the caller's criteria, and
        ''' returns the row count. Either criteria must be non-empty, or x_loanrepayment must be
        ''' non-Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal x_loanrepayment As x_loanRepayment, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from x_loanRepayment")
            ' The same emptiness test appears twice, once to choose the WHERE text and once to
            ' decide whether to bind the key. The two must stay in step.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where loanRepaymentID =  {0}", db.BuildParameterName("loanRepaymentID"))
            Else
                ' criteria is placed after WHERE as written and must be a complete SQL condition.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            If String.IsNullOrEmpty(criteria) Then
                ' This line reads loanRepaymentID from the entity. A Nothing entity with empty
                ' criteria raises a NullReferenceException here, before anything is sent to the
                ' database.
                db.AddInParameter(dbCommand, db.BuildParameterName("loanRepaymentID"), DbType.Int32, x_loanrepayment.loanRepaymentID)
            End If

            Try
                If transaction Is Nothing Then
                    ' The return value is the number of deleted rows. It is 0 when nothing
                    ' matched.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert and Update, the connection is closed only when no transaction was
                ' supplied.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

		End Function

		#End Region
		
		#Region "Retrieve Method"

        ''' <summary>
        ''' Runs a SELECT over all columns, with an optional WHERE built from criteria, and maps
        ''' each row through BuildList. A query that returns no rows gives an empty list, not
        ''' Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_loanRepayment)
            ' "select *" is required because BuildList reads each column by name. If a column it
            ' expects is missing from the table, reading that row fails.
            Dim sqlCommand As String = "select * from x_loanRepayment"
            ' An empty or Nothing criteria returns every row in the table. Otherwise the text
            ' after WHERE is used as written.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand = String.Format("{0} where {1}", sqlCommand, criteria)
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                ' The reader stays open while BuildList consumes it. The list is returned only
                ' after all rows have been read.
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed even when BuildList throws partway through the rows, so its
                ' resources do not stay open after a failure.
                If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If
            End Try
        End Function
		
        ''' <summary>
        ''' Returns every row, using the default connection string.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_loanRepayment)
            Return Retrieve(String.Empty, String.Empty)
        End Function
		
        ''' <summary>
        ''' Returns the rows matching criteria, using the default connection string.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_loanRepayment)
            Return Retrieve(criteria, String.Empty)
        End Function
		
		''' <summary>
		''' Looks up a single row by key through Retrieve, and returns Nothing when no row has that
		''' key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal loanrepaymentid As Int32, connectionStringName As String) As x_loanRepayment
			
				' The key is an Int32, so the condition is always digits, optionally with a minus
				' sign. For example, 17 becomes "loanRepaymentID = 17".
				Dim resultList As List(Of x_loanRepayment) = Retrieve(String.Format("loanRepaymentID = {0}", _
			loanrepaymentid), connectionStringName)
            ' Only the first element is returned. With a unique key the list holds zero or one
            ' item.
            If resultList.Count = 0 Then
                Return Nothing
            Else
                Return resultList(0)
            End If
		End Function
		
		''' <summary>
		''' Key lookup using the default connection string.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal loanrepaymentid As Int32) As x_loanRepayment
            Dim result As x_loanRepayment = RetrieveByKey(loanrepaymentid, String.Empty)
            Return result
		End Function
		
		#End Region

        #Region "Private Methods"
		''' <summary>
		''' Reads every remaining row of the reader into a new x_loanRepayment and returns them in
		''' reader order. The reader is left positioned past the last row, and closing it is the
		''' caller's job.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_loanRepayment)
            Dim returnList As New List(Of x_loanRepayment)()
            Do While dataReader.Read()
                Dim result As x_loanRepayment = New x_loanRepayment()
                ' DirectCast needs the boxed value to be exactly the target type. A column
                ' returned as Int64, or as another numeric type, would make this cast throw
                ' instead of converting.
                If Not IsDBNull(dataReader("loanRepaymentID")) Then
                    result.loanRepaymentID = DirectCast(dataReader("loanRepaymentID"), Int32)
                End If
                ' A DBNull column leaves the property at its initial value from the
                ' x_loanRepayment constructor, so NULLs and unset values look the same after
                ' loading.
                If Not IsDBNull(dataReader("TransactionDate")) Then
                    result.TransactionDate = DirectCast(dataReader("TransactionDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    result.AccountId = DirectCast(dataReader("AccountId"), Int32)
                End If
                If Not IsDBNull(dataReader("ModeOfTransactionCode")) Then
                    result.ModeOfTransactionCode = DirectCast(dataReader("ModeOfTransactionCode"), Int32)
                End If
                If Not IsDBNull(dataReader("PrincipalAmount")) Then
                    result.PrincipalAmount = DirectCast(dataReader("PrincipalAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("InterestAmount")) Then
                    result.InterestAmount = DirectCast(dataReader("InterestAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("AccumulatedInterestAmount")) Then
                    result.AccumulatedInterestAmount = DirectCast(dataReader("AccumulatedInterestAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("EnteredBy")) Then
                    result.EnteredBy = DirectCast(dataReader("EnteredBy"), Int32)
                End If
                If Not IsDBNull(dataReader("PassedBy")) Then
                    result.PassedBy = DirectCast(dataReader("PassedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    result.CreatedBy = DirectCast(dataReader("CreatedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    result.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    result.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    result.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("DebitAccountId")) Then
                    result.DebitAccountId = DirectCast(dataReader("DebitAccountId"), Int32)
                End If
                If Not IsDBNull(dataReader("ApplicableInterestRate")) Then
                    result.ApplicableInterestRate = DirectCast(dataReader("ApplicableInterestRate"), Decimal)
                End If
                If Not IsDBNull(dataReader("CalculatedAccInt")) Then
                    result.CalculatedAccInt = DirectCast(dataReader("CalculatedAccInt"), Decimal)
                End If
                If Not IsDBNull(dataReader("AccIntUptoDate")) Then
                    result.AccIntUptoDate = DirectCast(dataReader("AccIntUptoDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("PenalIntAmount")) Then
                    result.PenalIntAmount = DirectCast(dataReader("PenalIntAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("IntOnIntAmount")) Then
                    result.IntOnIntAmount = DirectCast(dataReader("IntOnIntAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("AgentClientId")) Then
                    result.AgentClientId = DirectCast(dataReader("AgentClientId"), Int32)
                End If
                If Not IsDBNull(dataReader("Remark")) Then
                    ' Remark is read as a String. A NULL Remark leaves the property unassigned,
                    ' not set to an empty string.
                    result.Remark = DirectCast(dataReader("Remark"), String)
                End If

                ' Each row gets its own new object. The list never shares instances between rows.
                returnList.Add(result)
            Loop
            Return returnList
        End Function
        #End Region
		
		#Region "To O/R Methods"
        ''' <summary>
        ''' Copies DataTable rows into new x_loanRepayment objects through reflection. Each public
        ''' property is matched to a column of the same name.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_loanRepayment)
            ' An empty table returns Nothing, not an empty list, so callers must check for Nothing
            ' before using the result.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim returnList As New List(Of x_loanRepayment)()
            Dim result As New x_loanRepayment()

            Dim row As DataRow
            Dim i As Integer = 0
            ' The property list is read once from a sample instance and reused for every row. The
            ' first object built here is only used for that lookup.
            Dim properties As PropertyInfo() = result.[GetType]().GetProperties()

            For i = 0 To dt.Rows.Count - 1

                row = dt.Rows(i)

                ' A fresh object is created for each row, so the list entries are separate
                ' instances.
                result = New x_loanRepayment()

                For Each pi As PropertyInfo In properties
                    ' Every property needs a column with the same name in the table. The DataRow
                    ' indexer throws for an unknown column name, so a table missing any property's
                    ' column fails on the first row.
                    If row(pi.Name) Is DBNull.Value Then
                        pi.SetValue(result, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as is, so its type must be assignable to the
                        ' property's type. For example, an Int32 cell fits a Nullable(Of Int32)
                        ' property.
                        pi.SetValue(result, row(pi.Name), Nothing)
                    End If
                Next
                returnList.Add(result)
            Next

            result = Nothing
            properties = Nothing
            Return returnList
        End Function
		
        ''' <summary>
        ''' Builds a DataTable with one column per public property of the list's element type, and
        ''' one row per element. An empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_loanrepaymentList As List(Of x_loanRepayment)) As DataTable
            ' A list with no items returns Nothing, not an empty table. A Nothing list throws when
            ' its Count is read.
            If x_loanrepaymentList.Count = 0 Then
                Return Nothing
            End If

            Dim row As DataRow
            Dim dt As DataTable
            Dim i As Integer = 0
            ' Columns come from the runtime type of the first element, and every later element is
            ' read through those same PropertyInfo objects.
            Dim properties As PropertyInfo() = x_loanrepaymentList(0).[GetType]().GetProperties()

            dt = New DataTable()

            For i = 0 To properties.Length - 1
                Dim pi As PropertyInfo = properties(i)
                ' DataColumn cannot take a Nullable type, so the inner type name is cut out of the
                ' type's string form. For example, "System.Nullable`1[System.Int32]" becomes
                ' "System.Int32", which Type.GetType resolves case-insensitively without throwing.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types, such as String, become the column's type
                    ' directly.
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
            Next

            For i = 0 To x_loanrepaymentList.Count - 1
                Dim result As x_loanRepayment = x_loanrepaymentList(i)
                row = dt.NewRow()

                For Each pi As PropertyInfo In properties
                    ' Nothing is stored as DBNull.Value, because a DataRow cell uses DBNull, not
                    ' Nothing, to mark a missing value.
                    If pi.GetValue(result, Nothing) Is Nothing Then
                        row(pi.Name) = DBNull.Value
                    Else
                        row(pi.Name) = pi.GetValue(result, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i of the table corresponds to element i of
                ' the input list.
                dt.Rows.Add(row)
            Next
            row = Nothing
            properties = Nothing
            Return dt
        End Function		
		#End Region
	End Class
End Namespace
