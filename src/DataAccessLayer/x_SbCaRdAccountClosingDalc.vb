#Region "NameSpace"
Imports System
Imports System.Data
Imports System.Text
Imports System.Data.Common
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' This is DALC class for table: x_SbCaRdAccountClosing
    ''' </summary>
    Public Class x_SbCaRdAccountClosingDalc
#Region "Insert Functions"

        ''' <summary>
        ''' To insert in table x_SbCaRdAccountClosing in database with default connection This function does not return any value.
        ''' </summary>
        Public Shared Sub Insert(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing)
            ' The new key is written into this local and then dropped, so callers of this overload
            ' cannot learn the identity of the inserted row. Use an overload with a ByRef key to
            ' get it back.
            Dim SbCaRdAccountClosingId As Integer = 0
            Insert(x_sbcardaccountclosing, Nothing, String.Empty, SbCaRdAccountClosingId)
        End Sub

        ''' <summary>
        ''' To insert in table x_SbCaRdAccountClosing with the given connection.This function does  not return any value
        ''' </summary>
        Public Shared Sub Insert(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, connectionStringName As String)
            ' Same as the default overload but against the named connection. An empty name still
            ' falls back to ConfigManager.ConnectionStringName inside the full Insert, exactly as
            ' String.Empty does.
            Dim SbCaRdAccountClosingId As Integer = 0
            Insert(x_sbcardaccountclosing, Nothing, connectionStringName, SbCaRdAccountClosingId)
        End Sub

        ''' <summary>
        ''' To  insert in table x_SbCaRdAccountClosing.
        ''' </summary>
        Public Shared Sub Insert(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, ByRef SbCaRdAccountClosingId As Integer)
            ' The caller's variable goes through ByRef, so after the call it holds the value
            ' returned by select scope_identity() for the row just inserted.
            Insert(x_sbcardaccountclosing, Nothing, String.Empty, SbCaRdAccountClosingId)
        End Sub

        ''' <summary>
        ''' Insert in table x_SbCaRdAccountClosing
        ''' </summary>
        Public Shared Sub Insert(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, connectionStringName As String, ByRef SbCaRdAccountClosingId As Integer)
            ' Named connection plus returned key, with no transaction. The statement runs on a
            ' connection the Database object opens for this call alone.
            Insert(x_sbcardaccountclosing, Nothing, connectionStringName, SbCaRdAccountClosingId)
        End Sub

        ''' <summary>
        ''' To insert in table  x_SbCaRdAccountClosing with default connection
        ''' </summary>
        Public Shared Sub Insert(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, transaction As DbTransaction, ByRef SbCaRdAccountClosingId As Integer)
            ' Enlists the insert in the caller's transaction, and the caller must commit or roll
            ' back. The key is filled in as soon as the statement runs, so after a later rollback
            ' the caller holds a key whose row does not exist.
            Insert(x_sbcardaccountclosing, transaction, String.Empty, SbCaRdAccountClosingId)
        End Sub

        ''' <summary>
        ''' To insert in table x_SbCaRdAccountClosing with the given connection
        ''' </summary>
        ''' <param name="x_sbcardaccountclosing"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Sub Insert(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, transaction As DbTransaction, connectionStringName As String)
            ' The key is discarded. The command runs inside the given transaction, while the name
            ' only picks which configured Database builds the parameter names and runs the call.
            Dim SbCaRdAccountClosingId As Integer = 0
            Insert(x_sbcardaccountclosing, transaction, connectionStringName, SbCaRdAccountClosingId)
        End Sub

        ''' <summary>
        ''' This function is to insert in table with return values x_SbCaRdAccountClosing.
        ''' </summary>
        Public Shared Sub Insert(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, transaction As DbTransaction)
            ' Transaction with the default connection name; the generated key is discarded.
            Dim SbCaRdAccountClosingId As Integer = 0
            Insert(x_sbcardaccountclosing, transaction, String.Empty, SbCaRdAccountClosingId)
        End Sub

        ''' <summary>
        ''' This function is to insert in table x_SbCaRdAccountClosing with connection string as string.
        ''' </summary>
        Public Shared Sub Insert(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, transaction As DbTransaction, connectionStringName As String, ByRef SbCaRdAccountClosingId As Integer)

            Dim db As Database

            ' Every public Insert ends in this method. An empty or Nothing connection name picks
            ' the configured default from ConfigManager.ConnectionStringName, and any other value
            ' must be a name that DatabaseFactory can resolve.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            ' paramValue is reused for every column. Each If/Else below assigns it before its
            ' AddInParameter, so no value carries over from the previous column.
            Dim paramValue As Object
            ' The statement text is assembled here and every value goes in as a parameter. The
            ' column list, the placeholder list and the AddInParameter calls below must therefore
            ' name the same columns, so adding a column means touching all three.
            Dim strSql As New StringBuilder()
            strSql.Append("insert into x_SbCaRdAccountClosing(")

            ' All 25 data columns are listed explicitly and SbCaRdAccountClosingId is left out.
            ' The key is therefore expected to be generated by the database and is read back
            ' through scope_identity below.
            strSql.Append("[ScrollId], [AccountHeadId], [AccountId], [InterestRate], [InterestAmount], [LastIntChargeOn], [ClosingCharges], [ModeOfTranCode], [TransactionAmount], [TrfAccountHeadId], [TrfAccountId], [TokenNo], [TransactionType], [TransactionDescriptionId], [OrgElementId], [IsHostAccount], [Remarks], [EnteredBy], [CreatedBy], [CreatedOn], [ModifiedBy], [ModifiedOn], [IsInterest], [Params], [IsInClusive]")
            strSql.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix, giving @ScrollId on SQL
            ' Server. The first placeholder has no leading comma and each later one has, so the
            ' list reads @ScrollId,@AccountHeadId,... in column order.
            strSql.AppendFormat("{0}", db.BuildParameterName("ScrollId"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("InterestRate"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("InterestAmount"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("LastIntChargeOn"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("ClosingCharges"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("ModeOfTranCode"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("TransactionAmount"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("TrfAccountHeadId"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("TrfAccountId"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("TokenNo"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("TransactionType"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("TransactionDescriptionId"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("OrgElementId"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("IsHostAccount"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("ModifiedBy"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("ModifiedOn"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("IsInterest"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("Params"))
            strSql.AppendFormat(",{0}", db.BuildParameterName("IsInClusive"))
            strSql.Append(")")

            ' Appended as a second statement in the same batch, so ExecuteScalar returns
            ' scope_identity(). That is the identity generated by this insert in this scope, not
            ' one produced by a trigger or another session.
            strSql.Append(" select scope_identity()")

            ' The command is built only once the whole text is final. Parameters are attached to
            ' it next, one per placeholder, with names built by the same BuildParameterName call
            ' so they match the text.
            cmd = db.GetSqlStringCommand(strSql.ToString())

            ' A property left as Nothing is sent as DBNull.Value, so the column receives an
            ' explicit NULL, which also overrides any column default. Unlike Update, an
            ' Integer.MinValue here is inserted as that number, not as NULL.
            If (x_sbcardaccountclosing.ScrollId IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.ScrollId
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("ScrollId"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.AccountHeadId IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.AccountHeadId
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.AccountId IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.AccountId
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)

            ' Decimal columns follow the same rule: Nothing gives NULL, and zero is stored as
            ' zero.
            If (x_sbcardaccountclosing.InterestRate IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.InterestRate
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.[Decimal], paramValue)

            If (x_sbcardaccountclosing.InterestAmount IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.InterestAmount
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("InterestAmount"), DbType.[Decimal], paramValue)

            ' Dates get one extra rule: DateTime.MinValue is treated like Nothing and sent as
            ' NULL, so an unset date that defaulted to MinValue is not stored as that value.
            ' Example: LastIntChargeOn = DateTime.MinValue gives @LastIntChargeOn = DBNull.Value.
            If (x_sbcardaccountclosing.LastIntChargeOn IsNot Nothing AndAlso x_sbcardaccountclosing.LastIntChargeOn.Value <> DateTime.MinValue) Then
                paramValue = x_sbcardaccountclosing.LastIntChargeOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("LastIntChargeOn"), DbType.DateTime, paramValue)

            If (x_sbcardaccountclosing.ClosingCharges IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.ClosingCharges
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("ClosingCharges"), DbType.[Decimal], paramValue)

            If (x_sbcardaccountclosing.ModeOfTranCode IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.ModeOfTranCode
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("ModeOfTranCode"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.TransactionAmount IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.TransactionAmount
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("TransactionAmount"), DbType.[Decimal], paramValue)

            If (x_sbcardaccountclosing.TrfAccountHeadId IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.TrfAccountHeadId
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("TrfAccountHeadId"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.TrfAccountId IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.TrfAccountId
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("TrfAccountId"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.TokenNo IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.TokenNo
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("TokenNo"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.TransactionType IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.TransactionType
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("TransactionType"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.TransactionDescriptionId IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.TransactionDescriptionId
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.OrgElementId IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.OrgElementId
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, paramValue)

            ' IsHostAccount is bound as an Int32 here and read back with CInt in BuildList. The
            ' column is handled as an integer value, unlike IsInterest and IsInClusive, which are
            ' bound as Boolean.
            If (x_sbcardaccountclosing.IsHostAccount IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.IsHostAccount
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("IsHostAccount"), DbType.Int32, paramValue)

            ' Strings follow the same rule. Nothing becomes NULL, while an empty string is stored
            ' as an empty string.
            If (x_sbcardaccountclosing.Remarks IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.Remarks
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.[String], paramValue)

            If (x_sbcardaccountclosing.EnteredBy IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.EnteredBy
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.CreatedBy IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.CreatedBy
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            ' CreatedOn is not filled in by this method; the value on the object is stored as
            ' given. The caller must set it, or the row gets NULL for a Nothing or MinValue date.
            If (x_sbcardaccountclosing.CreatedOn IsNot Nothing AndAlso x_sbcardaccountclosing.CreatedOn.Value <> DateTime.MinValue) Then
                paramValue = x_sbcardaccountclosing.CreatedOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If (x_sbcardaccountclosing.ModifiedBy IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.ModifiedBy
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("ModifiedBy"), DbType.Int32, paramValue)

            If (x_sbcardaccountclosing.ModifiedOn IsNot Nothing AndAlso x_sbcardaccountclosing.ModifiedOn.Value <> DateTime.MinValue) Then
                paramValue = x_sbcardaccountclosing.ModifiedOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("ModifiedOn"), DbType.DateTime, paramValue)

            ' Boolean flags have no sentinel: Nothing gives NULL and False is stored as False.
            If (x_sbcardaccountclosing.IsInterest IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.IsInterest
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("IsInterest"), DbType.[Boolean], paramValue)

            If (x_sbcardaccountclosing.Params IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.Params
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("Params"), DbType.[String], paramValue)

            If (x_sbcardaccountclosing.IsInClusive IsNot Nothing) Then
                paramValue = x_sbcardaccountclosing.IsInClusive
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("IsInClusive"), DbType.[Boolean], paramValue)

            ' When no transaction is given, the Database object runs the command on a connection
            ' of its own for this one call. With a transaction, the command runs on the
            ' transaction's connection and shares its commit or rollback.
            Try
                If transaction Is Nothing Then
                    ' CInt converts the scalar from scope_identity(), which SQL Server returns as
                    ' a numeric value, into the Integer key. The ByRef argument is assigned only
                    ' if the statement succeeds, so on an exception the caller's variable keeps
                    ' its earlier value.
                    SbCaRdAccountClosingId = CInt(db.ExecuteScalar(cmd))
                Else
                    SbCaRdAccountClosingId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch exception As Exception
                Throw exception
            Finally
                ' The connection is closed here only when this method owns it. With a transaction,
                ' the connection belongs to the caller and must stay open for later commands and
                ' for the commit, so closing it would end the caller's work.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region " Update Functions "

        ''' <summary>
        ''' This Update function is to update in table x_SbCaRdAccountClosing.
        ''' </summary>
        Public Shared Function Update(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing) As Integer
            ' Nothing as criteria means the row is found by the object's SbCaRdAccountClosingId.
            ' The result is the number of rows changed, which is 0 when no property is set or no
            ' row has that key.
            Dim result As Integer = Update(x_sbcardaccountclosing, Nothing, Nothing, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This Update function is to update in table x_SbCaRdAccountClosing.
        ''' </summary>
        Public Shared Function Update(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, transaction As DbTransaction) As Integer
            ' Key-based update inside the caller's transaction, on the default connection.
            Dim result As Integer = Update(x_sbcardaccountclosing, Nothing, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This Update function is to update in table x_SbCaRdAccountClosing.
        ''' </summary>
        Public Shared Function Update(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Key-based update inside the transaction with a named connection. The result is the
            ' affected row count from ExecuteNonQuery.
            Dim result As Integer = Update(x_sbcardaccountclosing, Nothing, transaction, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' This Update function is to update in table x_SbCaRdAccountClosing with criteria
        ''' </summary>
        Public Shared Function Update(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, criteria As String) As Integer
            ' criteria replaces the key match with a caller-written WHERE condition, so one call
            ' can set the same values on many rows. The object's key is then not used.
            Dim result As Integer = Update(x_sbcardaccountclosing, criteria, Nothing, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This Update function is to update in table x_SbCaRdAccountClosing with criteria
        ''' </summary>
        Public Shared Function Update(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, criteria As String, connectionStringName As String) As Integer
            ' Criteria-based update on a named connection, outside any transaction.
            Dim result As Integer = Update(x_sbcardaccountclosing, criteria, Nothing, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' This Update function is to update in table x_SbCaRdAccountClosing with criteria
        ''' </summary>
        Public Shared Function Update(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, criteria As String, transaction As DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction, on the default connection.
            Dim result As Integer = Update(x_sbcardaccountclosing, criteria, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This Update function is to update in table x_SbCaRdAccountClosing with criteria
        ''' </summary>
        Public Shared Function Update(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim rows As Integer
            Dim db As Database

            ' Same connection choice as Insert: an empty name means the default from
            ' ConfigManager.ConnectionStringName.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            ' Unlike Insert, this builder first collects only the SET list, without the update
            ' keyword. Its length can then tell whether any column was chosen.
            Dim strSql As New StringBuilder()
            ' Only properties that are not Nothing are written; a Nothing property leaves that
            ' column as it is in the database, which makes this a partial update. Each block adds
            ' ", " only when something is already in the builder, so the first chosen column has
            ' no leading comma. Example: ScrollId = 5 and Remarks = "x", with all else Nothing,
            ' build "ScrollId = @ScrollId, Remarks = @Remarks".
            If (x_sbcardaccountclosing.ScrollId IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("ScrollId = {0}", db.BuildParameterName("ScrollId"))
            End If
            If (x_sbcardaccountclosing.AccountHeadId IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
            If (x_sbcardaccountclosing.AccountId IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If (x_sbcardaccountclosing.InterestRate IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If
            If (x_sbcardaccountclosing.InterestAmount IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
            End If
            ' Dates are chosen here by Nothing alone. A DateTime.MinValue date still enters the
            ' SET list and is turned into NULL when its parameter is added below.
            If (x_sbcardaccountclosing.LastIntChargeOn IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("LastIntChargeOn = {0}", db.BuildParameterName("LastIntChargeOn"))
            End If
            If (x_sbcardaccountclosing.ClosingCharges IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("ClosingCharges = {0}", db.BuildParameterName("ClosingCharges"))
            End If
            If (x_sbcardaccountclosing.ModeOfTranCode IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("ModeOfTranCode = {0}", db.BuildParameterName("ModeOfTranCode"))
            End If
            If (x_sbcardaccountclosing.TransactionAmount IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
            End If
            If (x_sbcardaccountclosing.TrfAccountHeadId IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("TrfAccountHeadId = {0}", db.BuildParameterName("TrfAccountHeadId"))
            End If
            If (x_sbcardaccountclosing.TrfAccountId IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("TrfAccountId = {0}", db.BuildParameterName("TrfAccountId"))
            End If
            If (x_sbcardaccountclosing.TokenNo IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("TokenNo = {0}", db.BuildParameterName("TokenNo"))
            End If
            If (x_sbcardaccountclosing.TransactionType IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
            End If
            If (x_sbcardaccountclosing.TransactionDescriptionId IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId"))
            End If
            If (x_sbcardaccountclosing.OrgElementId IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If
            If (x_sbcardaccountclosing.IsHostAccount IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("IsHostAccount = {0}", db.BuildParameterName("IsHostAccount"))
            End If
            ' Remarks has no clearing value. Once it is not Nothing it is written as given, so an
            ' empty string overwrites the column with an empty string.
            If (x_sbcardaccountclosing.Remarks IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If (x_sbcardaccountclosing.EnteredBy IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            If (x_sbcardaccountclosing.CreatedBy IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' CreatedOn is in the SET list like any other column. A key-based update with
            ' CreatedOn set therefore rewrites the creation time stored for the row.
            If (x_sbcardaccountclosing.CreatedOn IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (x_sbcardaccountclosing.ModifiedBy IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("ModifiedBy = {0}", db.BuildParameterName("ModifiedBy"))
            End If
            If (x_sbcardaccountclosing.ModifiedOn IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("ModifiedOn = {0}", db.BuildParameterName("ModifiedOn"))
            End If
            If (x_sbcardaccountclosing.IsInterest IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("IsInterest = {0}", db.BuildParameterName("IsInterest"))
            End If
            If (x_sbcardaccountclosing.Params IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("Params = {0}", db.BuildParameterName("Params"))
            End If
            If (x_sbcardaccountclosing.IsInClusive IsNot Nothing) Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("IsInClusive = {0}", db.BuildParameterName("IsInClusive"))
            End If

            ' With no property set there is no SET clause to run, so the method returns 0 without
            ' touching the database. Callers cannot tell this apart from a key that matched no
            ' row.
            If strSql.Length = 0 Then
                Return 0
            End If

            ' The default filter is the primary key taken from the object. Its parameter is added
            ' only on the matching branch further down, so the two If blocks on criteria must stay
            ' in step.
            If String.IsNullOrEmpty(criteria) Then
                strSql.AppendFormat("  where  SbCaRdAccountClosingId = {0}", db.BuildParameterName("SbCaRdAccountClosingId"))
            Else
                ' criteria is appended after where exactly as given, with no parameter made for
                ' it. It must be a complete SQL condition on this table's columns, with any
                ' literal values already quoted.
                strSql.AppendFormat(" where {0}", criteria)
            End If

            ' The update keyword and table name are put in front only now, after the empty check,
            ' so that check looked at the SET list alone. Example final text: "update
            ' x_SbCaRdAccountClosing set ScrollId = @ScrollId  where  SbCaRdAccountClosingId =
            ' @SbCaRdAccountClosingId".
            strSql.Insert(0, "update x_SbCaRdAccountClosing set ")

            cmd = db.GetSqlStringCommand(strSql.ToString())
            ' Parameters are added under exactly the same Nothing tests as the SET entries above,
            ' so each placeholder in the text gets one parameter. Changing one list without the
            ' other leaves a placeholder unbound or adds a parameter the text does not use.
            If (x_sbcardaccountclosing.ScrollId IsNot Nothing) Then
                ' Integer.MinValue is how a caller asks for NULL: Nothing already means "leave the
                ' column unchanged", so this value means "set it to NULL". Example: AccountId =
                ' Integer.MinValue writes "AccountId = @AccountId" with DBNull.Value.
                If x_sbcardaccountclosing.ScrollId = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ScrollId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ScrollId"), DbType.Int32, x_sbcardaccountclosing.ScrollId)
                End If
            End If
            If (x_sbcardaccountclosing.AccountHeadId IsNot Nothing) Then
                If x_sbcardaccountclosing.AccountHeadId = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_sbcardaccountclosing.AccountHeadId)
                End If
            End If
            If (x_sbcardaccountclosing.AccountId IsNot Nothing) Then
                If x_sbcardaccountclosing.AccountId = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, x_sbcardaccountclosing.AccountId)
                End If
            End If
            ' Decimals use Decimal.MinValue the same way. That exact value clears the column to
            ' NULL, and any other value, zero included, is stored.
            If (x_sbcardaccountclosing.InterestRate IsNot Nothing) Then
                If x_sbcardaccountclosing.InterestRate = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.[Decimal], x_sbcardaccountclosing.InterestRate)
                End If
            End If
            If (x_sbcardaccountclosing.InterestAmount IsNot Nothing) Then
                If x_sbcardaccountclosing.InterestAmount = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestAmount"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestAmount"), DbType.[Decimal], x_sbcardaccountclosing.InterestAmount)
                End If
            End If
            ' For dates, DateTime.MinValue clears the column. Insert also turns it into NULL, so a
            ' MinValue date means NULL on both paths.
            If (x_sbcardaccountclosing.LastIntChargeOn IsNot Nothing) Then
                If x_sbcardaccountclosing.LastIntChargeOn = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastIntChargeOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastIntChargeOn"), DbType.DateTime, x_sbcardaccountclosing.LastIntChargeOn)
                End If
            End If
            If (x_sbcardaccountclosing.ClosingCharges IsNot Nothing) Then
                If x_sbcardaccountclosing.ClosingCharges = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ClosingCharges"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ClosingCharges"), DbType.[Decimal], x_sbcardaccountclosing.ClosingCharges)
                End If
            End If
            If (x_sbcardaccountclosing.ModeOfTranCode IsNot Nothing) Then
                If x_sbcardaccountclosing.ModeOfTranCode = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ModeOfTranCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ModeOfTranCode"), DbType.Int32, x_sbcardaccountclosing.ModeOfTranCode)
                End If
            End If
            If (x_sbcardaccountclosing.TransactionAmount IsNot Nothing) Then
                If x_sbcardaccountclosing.TransactionAmount = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionAmount"), DbType.[Decimal], DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionAmount"), DbType.[Decimal], x_sbcardaccountclosing.TransactionAmount)
                End If
            End If
            If (x_sbcardaccountclosing.TrfAccountHeadId IsNot Nothing) Then
                If x_sbcardaccountclosing.TrfAccountHeadId = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("TrfAccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TrfAccountHeadId"), DbType.Int32, x_sbcardaccountclosing.TrfAccountHeadId)
                End If
            End If
            If (x_sbcardaccountclosing.TrfAccountId IsNot Nothing) Then
                If x_sbcardaccountclosing.TrfAccountId = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("TrfAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TrfAccountId"), DbType.Int32, x_sbcardaccountclosing.TrfAccountId)
                End If
            End If
            If (x_sbcardaccountclosing.TokenNo IsNot Nothing) Then
                If x_sbcardaccountclosing.TokenNo = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("TokenNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TokenNo"), DbType.Int32, x_sbcardaccountclosing.TokenNo)
                End If
            End If
            If (x_sbcardaccountclosing.TransactionType IsNot Nothing) Then
                If x_sbcardaccountclosing.TransactionType = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionType"), DbType.Int32, x_sbcardaccountclosing.TransactionType)
                End If
            End If
            If (x_sbcardaccountclosing.TransactionDescriptionId IsNot Nothing) Then
                If x_sbcardaccountclosing.TransactionDescriptionId = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_sbcardaccountclosing.TransactionDescriptionId)
                End If
            End If
            If (x_sbcardaccountclosing.OrgElementId IsNot Nothing) Then
                If x_sbcardaccountclosing.OrgElementId = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, x_sbcardaccountclosing.OrgElementId)
                End If
            End If
            ' IsHostAccount is handled as an integer here too, so Integer.MinValue clears it like
            ' the other integer columns.
            If (x_sbcardaccountclosing.IsHostAccount IsNot Nothing) Then
                If x_sbcardaccountclosing.IsHostAccount = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("IsHostAccount"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("IsHostAccount"), DbType.Int32, x_sbcardaccountclosing.IsHostAccount)
                End If
            End If
            ' Remarks, Params and the two booleans have no clearing value. When they are not
            ' Nothing, their value is always sent as it is.
            If (x_sbcardaccountclosing.Remarks IsNot Nothing) Then
                db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.[String], x_sbcardaccountclosing.Remarks)
            End If
            If (x_sbcardaccountclosing.EnteredBy IsNot Nothing) Then
                If x_sbcardaccountclosing.EnteredBy = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, x_sbcardaccountclosing.EnteredBy)
                End If
            End If
            If (x_sbcardaccountclosing.CreatedBy IsNot Nothing) Then
                If x_sbcardaccountclosing.CreatedBy = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_sbcardaccountclosing.CreatedBy)
                End If
            End If
            If (x_sbcardaccountclosing.CreatedOn IsNot Nothing) Then
                If x_sbcardaccountclosing.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_sbcardaccountclosing.CreatedOn)
                End If
            End If
            If (x_sbcardaccountclosing.ModifiedBy IsNot Nothing) Then
                If x_sbcardaccountclosing.ModifiedBy = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ModifiedBy"), DbType.Int32, x_sbcardaccountclosing.ModifiedBy)
                End If
            End If
            If (x_sbcardaccountclosing.ModifiedOn IsNot Nothing) Then
                If x_sbcardaccountclosing.ModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ModifiedOn"), DbType.DateTime, x_sbcardaccountclosing.ModifiedOn)
                End If
            End If
            ' A False flag is written as False. This method gives no way to set IsInterest back to
            ' NULL.
            If (x_sbcardaccountclosing.IsInterest IsNot Nothing) Then
                db.AddInParameter(cmd, db.BuildParameterName("IsInterest"), DbType.[Boolean], x_sbcardaccountclosing.IsInterest)
            End If
            If (x_sbcardaccountclosing.Params IsNot Nothing) Then
                db.AddInParameter(cmd, db.BuildParameterName("Params"), DbType.[String], x_sbcardaccountclosing.Params)
            End If
            If (x_sbcardaccountclosing.IsInClusive IsNot Nothing) Then
                db.AddInParameter(cmd, db.BuildParameterName("IsInClusive"), DbType.[Boolean], x_sbcardaccountclosing.IsInClusive)
            End If
            ' The key parameter is bound only in the key-based form; with custom criteria the text
            ' has no key placeholder. The key is read from the object, so it must already hold the
            ' id of the row to change.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("SbCaRdAccountClosingId"), DbType.Int32, x_sbcardaccountclosing.SbCaRdAccountClosingId)
            End If

            ' Execution follows the same pattern as Insert: the method's own connection when
            ' transaction is Nothing, the caller's transaction otherwise.
            Try
                If transaction Is Nothing Then
                    rows = db.ExecuteNonQuery(cmd)
                Else
                    rows = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch exception As Exception
                Throw exception
            Finally
                ' Closes the connection only when no transaction owns it, for the same reason as
                ' in Insert.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try

            ' The number of rows the database reports as changed, for example 1 for a key match
            ' and 0 when the key does not exist.
            Return rows
        End Function

#End Region

#Region "Delete Functions"

        ''' <summary>
        ''' This delete function is to delete rows from table  x_SbCaRdAccountClosing on the basis of Called Objects.
        ''' </summary>
        Public Shared Function Delete(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing) As Integer
            ' Deletes by the object's SbCaRdAccountClosingId. Only the key property of the object
            ' is read; the other properties have no effect.
            Dim result As Integer = Delete(x_sbcardaccountclosing, Nothing, Nothing, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This delete function is to delete rows from table  x_SbCaRdAccountClosing on the basis of Called Objects.
        ''' </summary>
        Public Shared Function Delete(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, transaction As DbTransaction) As Integer
            ' Key-based delete inside the caller's transaction, on the default connection.
            Dim result As Integer = Delete(x_sbcardaccountclosing, Nothing, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This delete function is to delete rows from table  x_SbCaRdAccountClosing on the basis of Called Objects.
        ''' </summary>
        Public Shared Function Delete(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Key-based delete inside the transaction, using the named connection's Database
            ' object.
            Dim result As Integer = Delete(x_sbcardaccountclosing, Nothing, transaction, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' This delete function is to delete rows from table  x_SbCaRdAccountClosing on the basis of Criteria Specified.
        ''' </summary>
        Public Shared Function Delete(criteria As String) As Integer
            ' Deletes every row matching the raw SQL condition. Nothing is passed for the object,
            ' so criteria must not be empty: an empty value takes the key branch, which reads the
            ' key from the Nothing object and fails there.
            Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This delete function is to delete rows from table  x_SbCaRdAccountClosing on the basis of Criteria Specified.
        ''' </summary>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            ' Criteria-based delete on a named connection, outside any transaction; the same
            ' non-empty criteria rule applies.
            Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' This delete function is to delete rows from table  x_SbCaRdAccountClosing on the basis of Criteria Specified.
        ''' </summary>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            ' Criteria-based delete inside the caller's transaction; the same non-empty criteria
            ' rule applies.
            Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This delete function is to delete rows from table  x_SbCaRdAccountClosing on the basis of Called Objects and Criteria Specified.
        ''' </summary>
        Public Shared Function Delete(x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim rows As Integer
            Dim db As Database

            ' Same connection choice as Insert and Update.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim cmd As DbCommand
            Dim strSql As New StringBuilder()
            ' Both branches below add a WHERE clause, so the statement never runs unfiltered.
            ' Removing every row needs a criteria that is true for all of them, such as 1 = 1.
            strSql.AppendFormat("delete from x_SbCaRdAccountClosing")
            ' Key branch example: "delete from x_SbCaRdAccountClosing where SbCaRdAccountClosingId
            ' =  @SbCaRdAccountClosingId".
            If String.IsNullOrEmpty(criteria) Then
                strSql.AppendFormat(" where SbCaRdAccountClosingId =  {0}", db.BuildParameterName("SbCaRdAccountClosingId"))
            Else
                strSql.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(strSql.ToString())

            ' Uses the same test as when the text was built, so the key parameter exists exactly
            ' when its placeholder does.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("SbCaRdAccountClosingId"), DbType.Int32, x_sbcardaccountclosing.SbCaRdAccountClosingId)
            End If

            Try

                ' ExecuteNonQuery returns the number of rows removed, on the method's own
                ' connection or inside the caller's transaction.
                If transaction Is Nothing Then
                    rows = db.ExecuteNonQuery(cmd)
                Else
                    rows = db.ExecuteNonQuery(cmd, transaction)
                End If


            Catch exception As Exception
                Throw exception
            Finally
                ' Closes the connection only when no caller transaction is using it, as in Insert
                ' and Update.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try

            ' The count of deleted rows; 0 means nothing matched.
            Return rows
        End Function

#End Region

#Region "Select Functions"

        ''' <summary>
        ''' This select function is to retrieve data from table x_SbCaRdAccountClosing.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Bank.Model.x_SbCaRdAccountClosing)

            ' Reads every column, and BuildList then looks each column up by name. The table must
            ' keep every column that BuildList reads.
            Dim strSql As String = "select * from x_SbCaRdAccountClosing"

            ' criteria is added after where exactly as given; an empty or Nothing value returns
            ' the whole table.
            If Not String.IsNullOrEmpty(criteria) Then
                strSql += " where " & criteria
            End If

            Dim db As Database

            ' Same connection choice as the write methods; reads have no transaction overload
            ' here.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Declared outside the Try so the Finally can test it, even when ExecuteReader itself
            ' fails and leaves it Nothing.
            Dim dataReader As IDataReader = Nothing

            Try
                ' Runs the text as a plain query, outside any transaction.
                dataReader = db.ExecuteReader(CommandType.Text, strSql)
                ' The whole result is read into the list before the Finally runs, so the reader
                ' can be closed while the list stays usable.
                Return BuildList(dataReader)
            Catch exception As Exception
                Throw exception
            Finally
                ' Closing the reader on every path ends the query. This includes an exception
                ' thrown by a conversion inside BuildList.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' This select function is to retrieve all data from table x_SbCaRdAccountClosing.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Bank.Model.x_SbCaRdAccountClosing)
            ' No filter and the default connection, so every row in the table is returned. An
            ' empty table gives an empty list, not Nothing.
            Dim result As List(Of Bank.Model.x_SbCaRdAccountClosing) = Retrieve(String.Empty, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This select function is to retrieve data from table x_SbCaRdAccountClosing with criteria.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String) As List(Of Bank.Model.x_SbCaRdAccountClosing)
            ' Filtered read on the default connection; the criteria text follows the same rules as
            ' in the main Retrieve.
            Dim result As List(Of Bank.Model.x_SbCaRdAccountClosing) = Retrieve(criteria, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This select function is to retrieve one row by key from table x_SbCaRdAccountClosing.
        ''' </summary>
        Public Shared Function RetrieveByKey(sbcardaccountclosingid As Integer, connectionStringName As String) As Bank.Model.x_SbCaRdAccountClosing

            ' The key is formatted into the text as an integer, so 42 gives
            ' "SbCaRdAccountClosingId = 42". Being an Integer, it can only produce digits and an
            ' optional minus sign.
            Dim lst As List(Of Bank.Model.x_SbCaRdAccountClosing) = Retrieve(String.Format("SbCaRdAccountClosingId = {0}", sbcardaccountclosingid), connectionStringName)

            Dim result As Bank.Model.x_SbCaRdAccountClosing
            ' No match gives Nothing rather than an exception, so callers must check the result.
            ' If several rows came back, only the first would be kept.
            If lst.Count = 0 Then
                result = Nothing
            Else
                result = lst(0)
            End If

            Return result
        End Function

        ''' <summary>
        ''' This select function is to retrieve one row by key from table x_SbCaRdAccountClosing.
        ''' </summary>
        Public Shared Function RetrieveByKey(sbcardaccountclosingid As Integer) As Bank.Model.x_SbCaRdAccountClosing
            ' Key lookup on the default connection.
            Dim result As Bank.Model.x_SbCaRdAccountClosing = RetrieveByKey(sbcardaccountclosingid, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' This function is to build the object list from the dataReader.
        ''' </summary>
        Private Shared Function BuildList(dataReader As IDataReader) As List(Of Bank.Model.x_SbCaRdAccountClosing)
            ' Builds one fresh model object per row and fills it column by column.
            Dim x_sbcardaccountclosingCollection As New List(Of Bank.Model.x_SbCaRdAccountClosing)()
            ' Read advances row by row until the result is exhausted; an empty result leaves the
            ' list empty.
            Do While dataReader.Read()
                Dim x_sbcardaccountclosing As New Bank.Model.x_SbCaRdAccountClosing()

                ' Each column is copied only when it is not DBNull, so a NULL column leaves the
                ' property as the newly constructed object holds it. The conversions CInt, CDec,
                ' CDate, CBool and CStr assume the column types match those Insert binds.
                If Not IsDBNull(dataReader("SbCaRdAccountClosingId")) Then
                    x_sbcardaccountclosing.SbCaRdAccountClosingId = CInt(dataReader("SbCaRdAccountClosingId"))
                End If

                If Not IsDBNull(dataReader("ScrollId")) Then
                    x_sbcardaccountclosing.ScrollId = CInt(dataReader("ScrollId"))
                End If

                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    x_sbcardaccountclosing.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If

                If Not IsDBNull(dataReader("AccountId")) Then
                    x_sbcardaccountclosing.AccountId = CInt(dataReader("AccountId"))
                End If

                If Not IsDBNull(dataReader("InterestRate")) Then
                    x_sbcardaccountclosing.InterestRate = CDec(dataReader("InterestRate"))
                End If

                If Not IsDBNull(dataReader("InterestAmount")) Then
                    x_sbcardaccountclosing.InterestAmount = CDec(dataReader("InterestAmount"))
                End If

                ' NULL dates are left unset here rather than turned into DateTime.MinValue.
                If Not IsDBNull(dataReader("LastIntChargeOn")) Then
                    x_sbcardaccountclosing.LastIntChargeOn = CDate(dataReader("LastIntChargeOn"))
                End If

                If Not IsDBNull(dataReader("ClosingCharges")) Then
                    x_sbcardaccountclosing.ClosingCharges = CDec(dataReader("ClosingCharges"))
                End If

                If Not IsDBNull(dataReader("ModeOfTranCode")) Then
                    x_sbcardaccountclosing.ModeOfTranCode = CInt(dataReader("ModeOfTranCode"))
                End If

                If Not IsDBNull(dataReader("TransactionAmount")) Then
                    x_sbcardaccountclosing.TransactionAmount = CDec(dataReader("TransactionAmount"))
                End If

                If Not IsDBNull(dataReader("TrfAccountHeadId")) Then
                    x_sbcardaccountclosing.TrfAccountHeadId = CInt(dataReader("TrfAccountHeadId"))
                End If

                If Not IsDBNull(dataReader("TrfAccountId")) Then
                    x_sbcardaccountclosing.TrfAccountId = CInt(dataReader("TrfAccountId"))
                End If

                If Not IsDBNull(dataReader("TokenNo")) Then
                    x_sbcardaccountclosing.TokenNo = CInt(dataReader("TokenNo"))
                End If

                If Not IsDBNull(dataReader("TransactionType")) Then
                    x_sbcardaccountclosing.TransactionType = CInt(dataReader("TransactionType"))
                End If

                If Not IsDBNull(dataReader("TransactionDescriptionId")) Then
                    x_sbcardaccountclosing.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))
                End If

                If Not IsDBNull(dataReader("OrgElementId")) Then
                    x_sbcardaccountclosing.OrgElementId = CInt(dataReader("OrgElementId"))
                End If

                ' Read with CInt, matching the Int32 binding used when writing.
                If Not IsDBNull(dataReader("IsHostAccount")) Then
                    x_sbcardaccountclosing.IsHostAccount = CInt(dataReader("IsHostAccount"))
                End If

                If Not IsDBNull(dataReader("Remarks")) Then
                    x_sbcardaccountclosing.Remarks = CStr(dataReader("Remarks"))
                End If

                If Not IsDBNull(dataReader("EnteredBy")) Then
                    x_sbcardaccountclosing.EnteredBy = CInt(dataReader("EnteredBy"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_sbcardaccountclosing.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_sbcardaccountclosing.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("ModifiedBy")) Then
                    x_sbcardaccountclosing.ModifiedBy = CInt(dataReader("ModifiedBy"))
                End If

                If Not IsDBNull(dataReader("ModifiedOn")) Then
                    x_sbcardaccountclosing.ModifiedOn = CDate(dataReader("ModifiedOn"))
                End If

                If Not IsDBNull(dataReader("IsInterest")) Then
                    x_sbcardaccountclosing.IsInterest = CBool(dataReader("IsInterest"))
                End If

                If Not IsDBNull(dataReader("Params")) Then
                    x_sbcardaccountclosing.Params = CStr(dataReader("Params"))
                End If

                If Not IsDBNull(dataReader("IsInClusive")) Then
                    x_sbcardaccountclosing.IsInClusive = CBool(dataReader("IsInClusive"))
                End If

                ' Added only after all columns are copied. The list follows the order in which the
                ' reader returned rows, and the query sets no ORDER BY.
                x_sbcardaccountclosingCollection.Add(x_sbcardaccountclosing)
            Loop

            Return x_sbcardaccountclosingCollection
        End Function

        ''' <summary>
        ''' This Function build the object list with values from data table
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Bank.Model.x_SbCaRdAccountClosing)

            ' An empty table returns Nothing rather than an empty list, so callers must test for
            ' Nothing before iterating.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim x_sbcardaccountclosingCollection As New List(Of Bank.Model.x_SbCaRdAccountClosing)()
            Dim row As DataRow
            ' This first instance only supplies the type for GetProperties. Each row gets its own
            ' new object below, so list entries do not share state.
            Dim x_sbcardaccountclosing As New Bank.Model.x_SbCaRdAccountClosing
            ' Properties are read once and reused for every row. Every property name must match a
            ' column name in dt, otherwise row(pi.Name) throws.
            Dim properties() As System.Reflection.PropertyInfo = x_sbcardaccountclosing.[GetType]().GetProperties()

            For Each row In dt.Rows

                x_sbcardaccountclosing = New Bank.Model.x_SbCaRdAccountClosing
                For Each pi As System.Reflection.PropertyInfo In properties
                    ' DBNull becomes Nothing: no value for Nullable properties and a Nothing
                    ' reference for strings.
                    If row(pi.Name) Is DBNull.Value Then
                        pi.SetValue(x_sbcardaccountclosing, Nothing, Nothing)
                    Else
                        ' The cell value is assigned without conversion, so the column's data type
                        ' must be assignable to the property type, for example an Int32 column to
                        ' an Integer? property.
                        pi.SetValue(x_sbcardaccountclosing, row(pi.Name), Nothing)
                    End If
                Next

                x_sbcardaccountclosingCollection.Add(x_sbcardaccountclosing)
            Next

            x_sbcardaccountclosing = Nothing
            properties = Nothing
            Return x_sbcardaccountclosingCollection
        End Function

        ''' <summary>
        ''' This function builds the data table from the list of objects to be passed
        ''' </summary>
        Public Shared Function ToDataTable(x_sbcardaccountclosingList As List(Of Bank.Model.x_SbCaRdAccountClosing)) As DataTable

            ' An empty list returns Nothing, not an empty table.
            If x_sbcardaccountclosingList.Count = 0 Then
                Return Nothing
            End If
            ' Columns come from the first item's runtime type, so every item is expected to be of
            ' that type.
            Dim properties() As System.Reflection.PropertyInfo = x_sbcardaccountclosingList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim i As Integer = 0

            Do While i < properties.Length
                Dim pi As System.Reflection.PropertyInfo = properties(i)
                Dim dc As DataColumn
                ' DataColumn cannot take a Nullable type, so for generic property types the inner
                ' type is taken from the type's name.
                If pi.PropertyType.IsGenericType Then
                    ' Example: Nullable(Of Integer) prints as "System.Nullable`1[System.Int32]".
                    ' Substring from the first "[" gives "[System.Int32]", and the Replace calls
                    ' strip the brackets. Type.GetType("System.Int32", False, True) then returns
                    ' Int32, with throwOnError off and case ignored.
                    dc = New DataColumn(pi.Name, System.Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True))
                Else
                    ' Non-generic properties, such as String, keep their own type as the column
                    ' type.
                    dc = New DataColumn(pi.Name, pi.PropertyType)
                End If

                dt.Columns.Add(dc)

                i = i + 1
            Loop
            Dim row As DataRow
            i = 0
            Dim x_sbcardaccountclosing As Bank.Model.x_SbCaRdAccountClosing
            ' Items are walked by index in list order.
            Do While i < x_sbcardaccountclosingList.Count
                x_sbcardaccountclosing = x_sbcardaccountclosingList(i)
                ' NewRow gives a row with this table's columns. It becomes part of the table only
                ' when added below.
                row = dt.NewRow()
                For Each pi As System.Reflection.PropertyInfo In properties
                    ' Nothing values go in as DBNull.Value, the DataTable's marker for an empty
                    ' cell. Other values are stored as returned; a Nullable with a value boxes to
                    ' its plain inner value, matching the unwrapped column type.
                    If pi.GetValue(x_sbcardaccountclosing, Nothing) Is Nothing Then
                        row(pi.Name) = DBNull.Value
                    Else
                        row(pi.Name) = pi.GetValue(x_sbcardaccountclosing, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i of the table matches item i of the list.
                dt.Rows.Add(row)

                i = i + 1
            Loop
            row = Nothing
            properties = Nothing
            ' Column order is the order GetProperties returned, and each row holds one cell per
            ' property.
            Return dt
        End Function

#End Region

    End Class

End Namespace
