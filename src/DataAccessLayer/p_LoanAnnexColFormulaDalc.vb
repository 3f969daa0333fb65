#Region "Import Directives"

Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Static data-access helpers for the p_LoanAnnexColFormula table. Insert, update and delete
    ''' build parameterised SQL text against an Enterprise Library Database, and retrieval maps
    ''' reader rows into model objects. Each public operation has thin overloads that pass Nothing
    ''' for a missing transaction and an empty string for a missing connection string name, so one
    ''' full overload per operation does the real work. Insert, Update, Delete and Retrieve each
    ''' create their own Database from the factory on every call.
    ''' </summary>
    Public Class p_LoanAnnexColFormulaDalc

        #Region "Insert Methods"

        ''' <summary>
        ''' Add a new p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Sub Insert(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula)
            ' The generated key is written to this local and then dropped, so callers of this
            ' overload cannot learn the new LoanAnnexColFormulaId. Use an overload with a ByRef id
            ' to get it back.
            Dim LoanAnnexColFormulaId As Integer = 0
            Insert(p_loanannexcolformula, DirectCast(Nothing, DbTransaction), String.Empty, LoanAnnexColFormulaId)
        End Sub

        ''' <summary>
        ''' Add a new p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Sub Insert(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, connectionStringName As String)
            ' The insert uses the named connection, but the new key again lands in this local and
            ' is discarded when the method returns.
            Dim LoanAnnexColFormulaId As Integer = 0
            Insert(p_loanannexcolformula, DirectCast(Nothing, DbTransaction), connectionStringName, LoanAnnexColFormulaId)
        End Sub

        ''' <summary>
        ''' Add a new p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Sub Insert(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, ByRef LoanAnnexColFormulaId As Integer)
            ' The caller's variable is passed straight through ByRef, so after return it holds the
            ' identity value the database assigned to the new row.
            Insert(p_loanannexcolformula, DirectCast(Nothing, DbTransaction), String.Empty, LoanAnnexColFormulaId)
        End Sub

        ''' <summary>
        ''' Add a new p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Sub Insert(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, connectionStringName As String, ByRef LoanAnnexColFormulaId As Integer)
            ' Passing Nothing as the transaction makes the full overload run the insert on its own
            ' connection and close that connection afterwards.
            Insert(p_loanannexcolformula, DirectCast(Nothing, DbTransaction), connectionStringName, LoanAnnexColFormulaId)
        End Sub

        ''' <summary>
        ''' Add a new p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Sub Insert(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, transaction As DbTransaction, ByRef LoanAnnexColFormulaId As Integer)
            ' An empty connection string name makes the full overload fall back to
            ' ConfigManager.ConnectionStringName. The transaction decides which connection the
            ' insert runs on.
            Insert(p_loanannexcolformula, transaction, String.Empty, LoanAnnexColFormulaId)
        End Sub

        ''' <summary>
        ''' Add a new p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Sub Insert(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, transaction As DbTransaction, connectionStringName As String)
            ' The key is captured only in this local. The insert still joins the given transaction
            ' when it is not Nothing.
            Dim LoanAnnexColFormulaId As Integer = 0
            Insert(p_loanannexcolformula, transaction, connectionStringName, LoanAnnexColFormulaId)
        End Sub

        ''' <summary>
        ''' Add a new p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Sub Insert(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, transaction As DbTransaction)
            ' Joins the caller's transaction using the default connection name. The generated key
            ' is discarded.
            Dim LoanAnnexColFormulaId As Integer = 0
            Insert(p_loanannexcolformula, transaction, String.Empty, LoanAnnexColFormulaId)
        End Sub

        ''' <summary>
        ''' Add a new p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Sub Insert(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, transaction As DbTransaction, connectionStringName As String, ByRef LoanAnnexColFormulaId As Integer)

            ' Full insert: builds one INSERT covering sixteen data columns, binds each value as a
            ' typed parameter and returns the new key through LoanAnnexColFormulaId.
            ' LoanAnnexColFormulaId itself is not in the column list, so the database must supply
            ' it as an identity. When transaction is Nothing the command runs on its own
            ' connection; otherwise it runs inside the caller's transaction and the connection is
            ' left for the caller to manage.
            Dim dbase As Database

            ' Nothing and an empty string both count as no name here, so the default name from
            ' ConfigManager is used. Any other value is passed to DatabaseFactory as it is.
            If String.IsNullOrEmpty(connectionStringName) Then
                dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sbSql As New StringBuilder()

            sbSql.Append("insert into p_LoanAnnexColFormula(")
            ' The order of this column list must match the order of the placeholders appended
            ' below, because SQL pairs columns and values by position, not by name. Both lists
            ' hold sixteen entries.
            sbSql.Append("[LoanAnnexId], [SchemeContributorId], [LoanAnnexColHeadingId], [LoanAnnexPeriodicColId], [ChildSchemeContributorId], [ChildLoanAnnexColHeadingId], [ChildLoanAnnexPeriodicColId], [ConstantValue], [OperatorId], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sbSql.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix; for example "SeqNo" becomes
            ' "@SeqNo" on a SQL Server database. The same call must be used again when the value
            ' is bound with AddInParameter, so the names match.
            sbSql.Append(String.Format("{0}", dbase.BuildParameterName("LoanAnnexId")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("SchemeContributorId")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("LoanAnnexColHeadingId")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("LoanAnnexPeriodicColId")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("ChildSchemeContributorId")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("ChildLoanAnnexColHeadingId")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("ChildLoanAnnexPeriodicColId")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("ConstantValue")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("OperatorId")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("SeqNo")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("Remarks")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("Status")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("CreatedBy")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("CreatedOn")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("LastModifiedBy")))
            sbSql.Append(String.Format(", {0}", dbase.BuildParameterName("LastModifiedOn")))
            sbSql.Append(")")

            ' This query is appended to the same batch, so one round trip both inserts the row and
            ' returns its identity. scope_identity reports the value generated in the current
            ' scope, so identities created by triggers on other tables do not leak into the
            ' result.
            sbSql.Append(" select scope_identity()")

            ' The command text is fixed at this point. The parameters added below fill the
            ' placeholders by name, so their order does not have to match the column list.
            cmd = dbase.GetSqlStringCommand(sbSql.ToString())

            Dim tempLoanAnnexId As Object
            ' A Nothing property is sent as DBNull.Value so the column is stored as NULL, and the
            ' same pattern repeats for each field below. Unlike Update, Insert writes
            ' Int32.MinValue as an ordinary value rather than treating it as NULL.
            If p_loanannexcolformula.LoanAnnexId Is Nothing Then
                tempLoanAnnexId = DBNull.Value
            Else
                tempLoanAnnexId = p_loanannexcolformula.LoanAnnexId
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexId"), DbType.Int32, tempLoanAnnexId)

            Dim tempSchemeContributorId As Object
            If p_loanannexcolformula.SchemeContributorId Is Nothing Then
                tempSchemeContributorId = DBNull.Value
            Else
                tempSchemeContributorId = p_loanannexcolformula.SchemeContributorId
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("SchemeContributorId"), DbType.Int32, tempSchemeContributorId)

            Dim tempLoanAnnexColHeadingId As Object
            If p_loanannexcolformula.LoanAnnexColHeadingId Is Nothing Then
                tempLoanAnnexColHeadingId = DBNull.Value
            Else
                tempLoanAnnexColHeadingId = p_loanannexcolformula.LoanAnnexColHeadingId
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, tempLoanAnnexColHeadingId)

            Dim tempLoanAnnexPeriodicColId As Object
            If p_loanannexcolformula.LoanAnnexPeriodicColId Is Nothing Then
                tempLoanAnnexPeriodicColId = DBNull.Value
            Else
                tempLoanAnnexPeriodicColId = p_loanannexcolformula.LoanAnnexPeriodicColId
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, tempLoanAnnexPeriodicColId)

            Dim tempChildSchemeContributorId As Object
            If p_loanannexcolformula.ChildSchemeContributorId Is Nothing Then
                tempChildSchemeContributorId = DBNull.Value
            Else
                tempChildSchemeContributorId = p_loanannexcolformula.ChildSchemeContributorId
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, tempChildSchemeContributorId)

            Dim tempChildLoanAnnexColHeadingId As Object
            If p_loanannexcolformula.ChildLoanAnnexColHeadingId Is Nothing Then
                tempChildLoanAnnexColHeadingId = DBNull.Value
            Else
                tempChildLoanAnnexColHeadingId = p_loanannexcolformula.ChildLoanAnnexColHeadingId
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("ChildLoanAnnexColHeadingId"), DbType.Int32, tempChildLoanAnnexColHeadingId)

            Dim tempChildLoanAnnexPeriodicColId As Object
            If p_loanannexcolformula.ChildLoanAnnexPeriodicColId Is Nothing Then
                tempChildLoanAnnexPeriodicColId = DBNull.Value
            Else
                tempChildLoanAnnexPeriodicColId = p_loanannexcolformula.ChildLoanAnnexPeriodicColId
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("ChildLoanAnnexPeriodicColId"), DbType.Int32, tempChildLoanAnnexPeriodicColId)

            Dim tempConstantValue As Object
            If p_loanannexcolformula.ConstantValue Is Nothing Then
                tempConstantValue = DBNull.Value
            Else
                tempConstantValue = p_loanannexcolformula.ConstantValue
            End If

            ' ConstantValue is the only decimal column and is bound as DbType.Decimal. No
            ' precision or scale is set on the parameter here.
            dbase.AddInParameter(cmd, dbase.BuildParameterName("ConstantValue"), DbType.Decimal, tempConstantValue)

            Dim tempOperatorId As Object
            If p_loanannexcolformula.OperatorId Is Nothing Then
                tempOperatorId = DBNull.Value
            Else
                tempOperatorId = p_loanannexcolformula.OperatorId
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("OperatorId"), DbType.Int32, tempOperatorId)

            Dim tempSeqNo As Object
            If p_loanannexcolformula.SeqNo Is Nothing Then
                tempSeqNo = DBNull.Value
            Else
                tempSeqNo = p_loanannexcolformula.SeqNo
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("SeqNo"), DbType.Int32, tempSeqNo)

            Dim tempRemarks As Object
            If p_loanannexcolformula.Remarks Is Nothing Then
                tempRemarks = DBNull.Value
            Else
                tempRemarks = p_loanannexcolformula.Remarks
            End If

            ' Remarks is bound as DbType.String with no size given. Only Nothing becomes NULL; any
            ' other string is stored as given.
            dbase.AddInParameter(cmd, dbase.BuildParameterName("Remarks"), DbType.String, tempRemarks)

            Dim tempStatus As Object
            If p_loanannexcolformula.Status Is Nothing Then
                tempStatus = DBNull.Value
            Else
                tempStatus = p_loanannexcolformula.Status
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("Status"), DbType.Int32, tempStatus)

            Dim tempCreatedBy As Object
            If p_loanannexcolformula.CreatedBy Is Nothing Then
                tempCreatedBy = DBNull.Value
            Else
                tempCreatedBy = p_loanannexcolformula.CreatedBy
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("CreatedBy"), DbType.Int32, tempCreatedBy)

            Dim tempCreatedOn As Object
            ' OrElse short-circuits, so .Value is read only when CreatedOn has a value.
            ' DateTime.MinValue is treated as not set and stored as NULL, so year-one dates never
            ' reach the table.
            If p_loanannexcolformula.CreatedOn Is Nothing OrElse p_loanannexcolformula.CreatedOn.Value = DateTime.MinValue Then
                tempCreatedOn = DBNull.Value
            Else
                tempCreatedOn = p_loanannexcolformula.CreatedOn
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("CreatedOn"), DbType.DateTime, tempCreatedOn)

            Dim tempLastModifiedBy As Object
            If p_loanannexcolformula.LastModifiedBy Is Nothing Then
                tempLastModifiedBy = DBNull.Value
            Else
                tempLastModifiedBy = p_loanannexcolformula.LastModifiedBy
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("LastModifiedBy"), DbType.Int32, tempLastModifiedBy)

            Dim tempLastModifiedOn As Object
            ' Same rule as CreatedOn: both Nothing and DateTime.MinValue give NULL.
            If p_loanannexcolformula.LastModifiedOn Is Nothing OrElse p_loanannexcolformula.LastModifiedOn.Value = DateTime.MinValue Then
                tempLastModifiedOn = DBNull.Value
            Else
                tempLastModifiedOn = p_loanannexcolformula.LastModifiedOn
            End If

            dbase.AddInParameter(cmd, dbase.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempLastModifiedOn)

            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the first column of the first row the batch produces,
                    ' which is the scope_identity value. SQL Server returns that value as a
                    ' numeric type, so CType converts it to Integer. An identity outside the Int32
                    ' range would make this conversion throw.
                    LoanAnnexColFormulaId = CType(dbase.ExecuteScalar(cmd), Integer)
                Else
                    ' With a transaction the command runs on the transaction's connection, so the
                    ' insert commits or rolls back together with the caller's other work.
                    LoanAnnexColFormulaId = CType(dbase.ExecuteScalar(cmd, transaction), Integer)
                End If

            Catch ex As Exception

                Throw ex

            Finally

                ' A connection is closed here only when the command ran without a transaction. A
                ' transaction's connection must stay open until the caller commits or rolls back,
                ' because the caller's later commands still need it.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If

            End Try

        End Sub

        #End Region

        #Region "Update Methods"

        ''' <summary>
        ''' Update an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function Update(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula) As Integer
            ' A Nothing criteria tells the full Update to match the row by its
            ' LoanAnnexColFormulaId property.
            Return Update(p_loanannexcolformula, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
        End Function

        ''' <summary>
        ''' Update an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function Update(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, transaction As DbTransaction) As Integer
            Return Update(p_loanannexcolformula, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function Update(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, transaction As DbTransaction, connectionStringName As String) As Integer
            Return Update(p_loanannexcolformula, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Update an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="criteria">The update criteria.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Update(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, criteria As String) As Integer
            ' When criteria is given, the WHERE clause comes from that text and the object's own
            ' key is ignored, so one call can change many rows.
            Return Update(p_loanannexcolformula, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
        End Function

        ''' <summary>
        ''' Update an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="criteria">The update criteria.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Update(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, criteria As String, connectionStringName As String) As Integer
            Return Update(p_loanannexcolformula, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
        End Function

        ''' <summary>
        ''' Update an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="criteria">The update criteria.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Update(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, criteria As String, transaction As DbTransaction) As Integer
            Return Update(p_loanannexcolformula, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="criteria">The update criteria.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Update(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

            ' Full update: writes only the properties that are not Nothing, turns the sentinels
            ' Int32.MinValue, Decimal.MinValue and DateTime.MinValue into NULL, and returns the
            ' number of rows changed. Example: with LoanAnnexId = 5, Status = Int32.MinValue,
            ' everything else Nothing and no criteria, the SQL is "update p_LoanAnnexColFormula
            ' set LoanAnnexId = @LoanAnnexId, Status = @Status  where LoanAnnexColFormulaId =
            ' @LoanAnnexColFormulaId", with @Status bound to NULL.
            Dim rowsAffected As Integer

            Dim dbase As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            ' The SET list is built first and the "update ... set" prefix is inserted at the front
            ' later. That way the buffer's length shows whether any column was chosen.
            Dim sbSql As New StringBuilder()

            ' A property that is Nothing is left out of the SET list entirely, so its column keeps
            ' its stored value. Here Nothing means leave unchanged, not set to NULL.
            If p_loanannexcolformula.LoanAnnexId IsNot Nothing Then
                ' A comma is added only after the first assignment, so the list never starts with
                ' a separator. For example, with only SeqNo and Status set the list reads "SeqNo =
                ' @SeqNo, Status = @Status".
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("LoanAnnexId = {0}", dbase.BuildParameterName("LoanAnnexId"))
            End If

            If p_loanannexcolformula.SchemeContributorId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("SchemeContributorId = {0}", dbase.BuildParameterName("SchemeContributorId"))
            End If

            If p_loanannexcolformula.LoanAnnexColHeadingId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("LoanAnnexColHeadingId = {0}", dbase.BuildParameterName("LoanAnnexColHeadingId"))
            End If

            If p_loanannexcolformula.LoanAnnexPeriodicColId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("LoanAnnexPeriodicColId = {0}", dbase.BuildParameterName("LoanAnnexPeriodicColId"))
            End If

            If p_loanannexcolformula.ChildSchemeContributorId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("ChildSchemeContributorId = {0}", dbase.BuildParameterName("ChildSchemeContributorId"))
            End If

            If p_loanannexcolformula.ChildLoanAnnexColHeadingId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("ChildLoanAnnexColHeadingId = {0}", dbase.BuildParameterName("ChildLoanAnnexColHeadingId"))
            End If

            If p_loanannexcolformula.ChildLoanAnnexPeriodicColId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("ChildLoanAnnexPeriodicColId = {0}", dbase.BuildParameterName("ChildLoanAnnexPeriodicColId"))
            End If

            If p_loanannexcolformula.ConstantValue IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("ConstantValue = {0}", dbase.BuildParameterName("ConstantValue"))
            End If

            If p_loanannexcolformula.OperatorId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("OperatorId = {0}", dbase.BuildParameterName("OperatorId"))
            End If

            If p_loanannexcolformula.SeqNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("SeqNo = {0}", dbase.BuildParameterName("SeqNo"))
            End If

            If p_loanannexcolformula.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("Remarks = {0}", dbase.BuildParameterName("Remarks"))
            End If

            If p_loanannexcolformula.Status IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("Status = {0}", dbase.BuildParameterName("Status"))
            End If

            If p_loanannexcolformula.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("CreatedBy = {0}", dbase.BuildParameterName("CreatedBy"))
            End If

            ' CreatedOn is listed whenever it has a value, including DateTime.MinValue. That case
            ' is bound to NULL further down.
            If p_loanannexcolformula.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("CreatedOn = {0}", dbase.BuildParameterName("CreatedOn"))
            End If

            If p_loanannexcolformula.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("LastModifiedBy = {0}", dbase.BuildParameterName("LastModifiedBy"))
            End If

            If p_loanannexcolformula.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString()) Then sbSql.Append(", ")
                sbSql.AppendFormat("LastModifiedOn = {0}", dbase.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property was set, no command is executed and 0 is returned as the number of
            ' rows affected.
            If sbSql.Length = 0 Then
                Return 0
            End If

            ' An empty criteria selects the row by key. The key placeholder is bound near the end
            ' under the same test, so the two checks must stay in step.
            If String.IsNullOrEmpty(criteria) Then
                sbSql.AppendFormat("  where  LoanAnnexColFormulaId = {0}", dbase.BuildParameterName("LoanAnnexColFormulaId"))
            Else
                ' The criteria text is appended as raw SQL after "where". No parameters are added
                ' for it, so any values must be written into the text itself.
                sbSql.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix is inserted at position 0 after the empty check above, so that check saw
            ' only the SET assignments.
            sbSql.Insert(0, "update p_LoanAnnexColFormula set ")

            cmd = dbase.GetSqlStringCommand(sbSql.ToString())

            ' Each parameter below is added under exactly the same IsNot Nothing test that added
            ' its assignment above. If the two diverge, the command either refers to a parameter
            ' that was never declared or declares one it does not use.
            If p_loanannexcolformula.LoanAnnexId IsNot Nothing Then
                ' Int32.MinValue is how the model asks for NULL. The column is still listed in SET
                ' but bound to DBNull.Value, so a caller can clear a column without a separate
                ' statement.
                If p_loanannexcolformula.LoanAnnexId = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexId"), DbType.Int32, p_loanannexcolformula.LoanAnnexId)
                End If
            End If

            If p_loanannexcolformula.SchemeContributorId IsNot Nothing Then
                If p_loanannexcolformula.SchemeContributorId = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("SchemeContributorId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("SchemeContributorId"), DbType.Int32, p_loanannexcolformula.SchemeContributorId)
                End If
            End If

            If p_loanannexcolformula.LoanAnnexColHeadingId IsNot Nothing Then
                If p_loanannexcolformula.LoanAnnexColHeadingId = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, p_loanannexcolformula.LoanAnnexColHeadingId)
                End If
            End If

            If p_loanannexcolformula.LoanAnnexPeriodicColId IsNot Nothing Then
                If p_loanannexcolformula.LoanAnnexPeriodicColId = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, p_loanannexcolformula.LoanAnnexPeriodicColId)
                End If
            End If

            If p_loanannexcolformula.ChildSchemeContributorId IsNot Nothing Then
                If p_loanannexcolformula.ChildSchemeContributorId = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, p_loanannexcolformula.ChildSchemeContributorId)
                End If
            End If

            If p_loanannexcolformula.ChildLoanAnnexColHeadingId IsNot Nothing Then
                If p_loanannexcolformula.ChildLoanAnnexColHeadingId = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("ChildLoanAnnexColHeadingId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("ChildLoanAnnexColHeadingId"), DbType.Int32, p_loanannexcolformula.ChildLoanAnnexColHeadingId)
                End If
            End If

            If p_loanannexcolformula.ChildLoanAnnexPeriodicColId IsNot Nothing Then
                If p_loanannexcolformula.ChildLoanAnnexPeriodicColId = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("ChildLoanAnnexPeriodicColId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("ChildLoanAnnexPeriodicColId"), DbType.Int32, p_loanannexcolformula.ChildLoanAnnexPeriodicColId)
                End If
            End If

            If p_loanannexcolformula.ConstantValue IsNot Nothing Then
                ' Decimal.MinValue plays the same role for ConstantValue and gives NULL.
                If p_loanannexcolformula.ConstantValue = Decimal.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("ConstantValue"), DbType.Decimal, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("ConstantValue"), DbType.Decimal, p_loanannexcolformula.ConstantValue)
                End If
            End If

            If p_loanannexcolformula.OperatorId IsNot Nothing Then
                If p_loanannexcolformula.OperatorId = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("OperatorId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("OperatorId"), DbType.Int32, p_loanannexcolformula.OperatorId)
                End If
            End If

            If p_loanannexcolformula.SeqNo IsNot Nothing Then
                If p_loanannexcolformula.SeqNo = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("SeqNo"), DbType.Int32, p_loanannexcolformula.SeqNo)
                End If
            End If

            ' Remarks has no sentinel. Any string that is not Nothing is written as it is, so this
            ' column cannot be set to NULL through Update.
            If p_loanannexcolformula.Remarks IsNot Nothing Then
                dbase.AddInParameter(cmd, dbase.BuildParameterName("Remarks"), DbType.String, p_loanannexcolformula.Remarks)
            End If

            If p_loanannexcolformula.Status IsNot Nothing Then
                If p_loanannexcolformula.Status = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("Status"), DbType.Int32, p_loanannexcolformula.Status)
                End If
            End If

            If p_loanannexcolformula.CreatedBy IsNot Nothing Then
                If p_loanannexcolformula.CreatedBy = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("CreatedBy"), DbType.Int32, p_loanannexcolformula.CreatedBy)
                End If
            End If

            If p_loanannexcolformula.CreatedOn IsNot Nothing Then
                ' DateTime.MinValue on a date property clears the column to NULL, matching how
                ' Insert treats that value.
                If p_loanannexcolformula.CreatedOn = DateTime.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanannexcolformula.CreatedOn)
                End If
            End If

            If p_loanannexcolformula.LastModifiedBy IsNot Nothing Then
                If p_loanannexcolformula.LastModifiedBy = Int32.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanannexcolformula.LastModifiedBy)
                End If
            End If

            If p_loanannexcolformula.LastModifiedOn IsNot Nothing Then
                If p_loanannexcolformula.LastModifiedOn = DateTime.MinValue Then
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbase.AddInParameter(cmd, dbase.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanannexcolformula.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' LoanAnnexColFormulaId is read as the key only when no criteria was given; with
                ' criteria it is ignored.
                dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexColFormulaId"), DbType.Int32, p_loanannexcolformula.LoanAnnexColFormulaId)
            End If

            Try

                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows the UPDATE changed, which is 0
                    ' when no row matched the key or criteria.
                    rowsAffected = dbase.ExecuteNonQuery(cmd)
                Else
                    rowsAffected = dbase.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception

                Throw ex

            Finally

                ' As in Insert, the connection is closed only when no transaction was given. A
                ' transaction's connection stays open for the caller.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If

            End Try

            ' Callers can check this count to tell whether any row matched: 0 means nothing was
            ' updated.
            Return rowsAffected

        End Function

        #End Region

        #Region "Delete Methods"

        ''' <summary>
        ''' Delete an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Delete(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula) As Integer
            ' The row is matched by the object's LoanAnnexColFormulaId. No other property of the
            ' object is used.
            Return Delete(p_loanannexcolformula, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
        End Function

        ''' <summary>
        ''' Delete an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Delete(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, transaction As DbTransaction) As Integer
            Return Delete(p_loanannexcolformula, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Delete an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Delete(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, transaction As DbTransaction, connectionStringName As String) As Integer
            Return Delete(p_loanannexcolformula, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Delete an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="criteria">The delete criteria.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Delete(criteria As String) As Integer
            ' Criteria must not be empty here. The object passed on is Nothing, and an empty
            ' criteria makes the full Delete read the key from it, which throws a
            ' NullReferenceException.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Delete an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="criteria">The delete criteria.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Delete an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="criteria">The delete criteria.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Delete an existing p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="p_loanannexcolformula">The p_LoanAnnexColFormula.</param>
        ''' <param name="criteria">The delete criteria.</param>
        ''' <param name="transaction">The DbTransaction.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>	
        Public Shared Function Delete(p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

            ' Full delete: removes either the row whose key matches the object's
            ' LoanAnnexColFormulaId or every row matching the criteria text, and returns the
            ' number of rows removed.
            Dim rowsAffected As Integer

            Dim dbase As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sbSql As New StringBuilder()

            sbSql.AppendFormat("delete from p_LoanAnnexColFormula")

            If String.IsNullOrEmpty(criteria) Then
                ' With criteria Nothing or empty, the WHERE clause names the key, so neither
                ' branch issues a DELETE without a WHERE clause.
                sbSql.AppendFormat(" where LoanAnnexColFormulaId =  {0}", dbase.BuildParameterName("LoanAnnexColFormulaId"))
            Else
                ' Example: criteria "SeqNo > 3" gives "delete from p_LoanAnnexColFormula where
                ' SeqNo > 3", removing each row with SeqNo above 3 in one statement.
                sbSql.AppendFormat(" where {0}", criteria)
            End If

            cmd = dbase.GetSqlStringCommand(sbSql.ToString())

            If String.IsNullOrEmpty(criteria) Then
                ' Precondition: when criteria is empty, p_loanannexcolformula must not be Nothing,
                ' because its key is read here to bind the placeholder.
                dbase.AddInParameter(cmd, dbase.BuildParameterName("LoanAnnexColFormulaId"), DbType.Int32, p_loanannexcolformula.LoanAnnexColFormulaId)
            End If

            Try

                If transaction Is Nothing Then
                    ' Without a transaction the delete runs on a connection of its own. The
                    ' Finally block below closes that connection if it is still open.
                    rowsAffected = dbase.ExecuteNonQuery(cmd)
                Else
                    rowsAffected = dbase.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception

                Throw ex

            Finally

                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If

            End Try

            ' The count is 0 when the key or criteria matched no row.
            Return rowsAffected

        End Function

        #End Region

        #Region "Retrieve List"

        ''' <summary>
        ''' Retrieve list of p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="criteria">The query criteria.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.Bank.Model.p_LoanAnnexColFormula)

            ' Retrieve builds a SELECT of every column, adds the criteria as a raw WHERE clause
            ' when one is given, and maps the rows through BuildList. With no criteria the whole
            ' table is returned.
            Dim sqlCmd As String = "select * from p_LoanAnnexColFormula"

            If Not String.IsNullOrEmpty(criteria) Then
                ' Example: criteria "LoanAnnexId = 7" gives "select * from p_LoanAnnexColFormula
                ' where LoanAnnexId = 7".
                sqlCmd = sqlCmd + " where " + criteria
            End If

            Dim dbase As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing

            Try
                ' Retrieve takes no transaction parameter, so the query runs outside any
                ' transaction a caller may hold open.
                dataReader = dbase.ExecuteReader(CommandType.Text, sqlCmd)
                ' BuildList reads the whole result before returning, so the list is complete by
                ' the time the Finally block closes the reader.
                Return BuildList(DirectCast(dataReader, DbDataReader))
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed here whether BuildList succeeded or threw. The IsClosed
                ' check avoids closing it a second time.
                If dataReader IsNot Nothing AndAlso Not (DirectCast(dataReader, DbDataReader)).IsClosed Then
                    dataReader.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' Retrieve list of p_LoanAnnexColFormula.
        ''' </summary>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.p_LoanAnnexColFormula)
            ' With no criteria nothing is filtered, so every row in the table is loaded.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieve list of p_LoanAnnexColFormula.
        ''' </summary>
        ''' <param name="criteria">The query criteria.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.p_LoanAnnexColFormula)
            Return Retrieve(criteria, String.Empty)
        End Function

        #End Region

        #Region "RetrieveByKey Methods"

        ''' <summary>
        ''' Retrieve a p_LoanAnnexColFormula specified by the key.
        ''' </summary>
        ''' <param name="loanannexcolformulaid">The key.</param>
        ''' <param name="connectionStringName">The connectionStringName.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function RetrieveByKey(loanannexcolformulaid As Integer, connectionStringName As String) As Pelravia.Bank.Model.p_LoanAnnexColFormula
            ' The integer key is formatted straight into the criteria; for example, key 42 gives
            ' "LoanAnnexColFormulaId = 42". Because the value is an Integer, the text holds only
            ' the number.
            Dim p_loanannexcolformulaList As List(Of Pelravia.Bank.Model.p_LoanAnnexColFormula) = Retrieve(String.Format("LoanAnnexColFormulaId = {0}", loanannexcolformulaid), connectionStringName)

            ' A missing row yields Nothing rather than an exception, so callers must check the
            ' result before using it.
            If p_loanannexcolformulaList.Count = 0 Then
                Return Nothing
            End If

            ' Only the first row is returned; if more than one row matched, the rest are ignored.
            Return p_loanannexcolformulaList(0)

        End Function

        ''' <summary>
        ''' Retrieve a p_LoanAnnexColFormula specified by the key.
        ''' </summary>
        ''' <param name="loanannexcolformulaid">The key.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function RetrieveByKey(loanannexcolformulaid As Integer) As Pelravia.Bank.Model.p_LoanAnnexColFormula
            Return RetrieveByKey(loanannexcolformulaid, String.Empty)
        End Function

        #End Region

        #Region "Data Reader to List of Objects"

        ''' <summary>
        ''' Extract a list of p_LoanAnnexColFormula from the DataReader.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.p_LoanAnnexColFormula)

            ' BuildList walks the reader forward once, creating one model object per row and
            ' copying each column by name. A NULL column leaves the property as it was instead of
            ' assigning it. A column missing from the result makes the reader's indexer throw, so
            ' the query must return every column named below.
            Dim p_loanannexcolformulaList As New List(Of Pelravia.Bank.Model.p_LoanAnnexColFormula)

            ' Read moves to the next row and returns False after the last one. An empty result
            ' therefore gives an empty list, never Nothing.
            While dataReader.Read()

                Dim p_loanannexcolformula As New Pelravia.Bank.Model.p_LoanAnnexColFormula()

                ' Each column is tested for DBNull first, because CType cannot turn DBNull.Value
                ' into an Integer. Skipping the assignment keeps the property as the constructor
                ' left it.
                If Not IsDBNull(dataReader("LoanAnnexColFormulaId")) Then
                    p_loanannexcolformula.LoanAnnexColFormulaId = CType(dataReader("LoanAnnexColFormulaId"), Integer)
                End If

                If Not IsDBNull(dataReader("LoanAnnexId")) Then
                    p_loanannexcolformula.LoanAnnexId = CType(dataReader("LoanAnnexId"), Integer)
                End If

                If Not IsDBNull(dataReader("SchemeContributorId")) Then
                    p_loanannexcolformula.SchemeContributorId = CType(dataReader("SchemeContributorId"), Integer)
                End If

                If Not IsDBNull(dataReader("LoanAnnexColHeadingId")) Then
                    p_loanannexcolformula.LoanAnnexColHeadingId = CType(dataReader("LoanAnnexColHeadingId"), Integer)
                End If

                If Not IsDBNull(dataReader("LoanAnnexPeriodicColId")) Then
                    p_loanannexcolformula.LoanAnnexPeriodicColId = CType(dataReader("LoanAnnexPeriodicColId"), Integer)
                End If

                If Not IsDBNull(dataReader("ChildSchemeContributorId")) Then
                    p_loanannexcolformula.ChildSchemeContributorId = CType(dataReader("ChildSchemeContributorId"), Integer)
                End If

                If Not IsDBNull(dataReader("ChildLoanAnnexColHeadingId")) Then
                    p_loanannexcolformula.ChildLoanAnnexColHeadingId = CType(dataReader("ChildLoanAnnexColHeadingId"), Integer)
                End If

                If Not IsDBNull(dataReader("ChildLoanAnnexPeriodicColId")) Then
                    p_loanannexcolformula.ChildLoanAnnexPeriodicColId = CType(dataReader("ChildLoanAnnexPeriodicColId"), Integer)
                End If

                If Not IsDBNull(dataReader("ConstantValue")) Then
                    ' CType converts the provider's value to Decimal. A column holding a
                    ' non-numeric type here would throw InvalidCastException.
                    p_loanannexcolformula.ConstantValue = CType(dataReader("ConstantValue"), Decimal)
                End If

                If Not IsDBNull(dataReader("OperatorId")) Then
                    p_loanannexcolformula.OperatorId = CType(dataReader("OperatorId"), Integer)
                End If

                If Not IsDBNull(dataReader("SeqNo")) Then
                    p_loanannexcolformula.SeqNo = CType(dataReader("SeqNo"), Integer)
                End If

                If Not IsDBNull(dataReader("Remarks")) Then
                    ' Remarks is copied only when the column is not NULL, so a NULL remark leaves
                    ' the property as the constructor set it.
                    p_loanannexcolformula.Remarks = CType(dataReader("Remarks"), String)
                End If

                If Not IsDBNull(dataReader("Status")) Then
                    p_loanannexcolformula.Status = CType(dataReader("Status"), Integer)
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_loanannexcolformula.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' Date values are copied unchanged from the reader, including any time-of-day
                    ' part.
                    p_loanannexcolformula.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_loanannexcolformula.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_loanannexcolformula.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                ' The object is added only after all its columns are copied. A cast failure part
                ' way through a row therefore throws out of BuildList without adding a half-filled
                ' object.
                p_loanannexcolformulaList.Add(p_loanannexcolformula)

            End While

            Return p_loanannexcolformulaList

        End Function
        #End Region

        #Region "To List Of Objects"

        ''' <summary>
        ''' Returns the List(Of p_LoanAnnexColFormula)
        ''' </summary>
        ''' <param name="dt">The DataTable.</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.p_LoanAnnexColFormula)

            ' ToListOfObjects maps a DataTable to model objects by matching each public property
            ' name to a column of the same name. Unlike Retrieve, an empty table gives Nothing,
            ' not an empty list, so callers must check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim p_loanannexcolformulaList As New List(Of Pelravia.Bank.Model.p_LoanAnnexColFormula)
            ' This first instance only supplies the type for GetProperties; each row gets its own
            ' new object inside the loop.
            Dim p_loanannexcolformula As New Pelravia.Bank.Model.p_LoanAnnexColFormula()
            Dim row As DataRow
            ' The property list is taken once and reused for every row. Each property needs a
            ' matching column in dt, or row(pi.Name) throws ArgumentException.
            Dim properties() As Reflection.PropertyInfo = p_loanannexcolformula.GetType().GetProperties()

            Dim rowCount As Integer = 0

            While rowCount < dt.Rows.Count

                row = dt.Rows(rowCount)
                ' A fresh object is needed for each row. Reusing one instance would make every
                ' list entry refer to the same object holding the last row's values.
                p_loanannexcolformula = New Pelravia.Bank.Model.p_LoanAnnexColFormula()

                For Each pi As Reflection.PropertyInfo In properties

                    ' DBNull.Value is turned into Nothing before SetValue, because DBNull is not a
                    ' valid value for a property of the model's types.
                    If row(pi.Name) Is DBNull.Value Then
                        pi.SetValue(p_loanannexcolformula, Nothing, Nothing)
                    Else
                        ' The column's value is set as it is, so its type must match the property
                        ' type or that type's underlying value type. For example, an Int32 column
                        ' works for a nullable Integer property.
                        pi.SetValue(p_loanannexcolformula, row(pi.Name), Nothing)
                    End If

                Next

                p_loanannexcolformulaList.Add(p_loanannexcolformula)

                rowCount = rowCount + 1

            End While

            p_loanannexcolformula = Nothing
            properties = Nothing
            Return p_loanannexcolformulaList

        End Function
        #End Region

        #Region "Convert to DataTable"

        ''' <summary>
        ''' Convert List(Of p_LoanAnnexColFormula) to DataTable.
        ''' </summary>
        ''' <param name="p_loanannexcolformulaList">The List(Of p_LoanAnnexColFormula).</param>
        ''' <DateCreated>Sunday, August 03, 2014</DateCreated>
        Public Shared Function ToDataTable(p_loanannexcolformulaList As List(Of Pelravia.Bank.Model.p_LoanAnnexColFormula)) As DataTable

            ' ToDataTable builds a DataTable with one column per public property of the model type
            ' and one row per list item. An empty list gives Nothing rather than an empty table,
            ' and a Nothing list throws when Count is read.
            If p_loanannexcolformulaList.Count = 0 Then
                Return Nothing
            End If

            ' The property list comes from the first item's runtime type and is used for every
            ' item.
            Dim properties() As Reflection.PropertyInfo = p_loanannexcolformulaList(0).GetType().GetProperties()
            Dim resultTable As New DataTable()
            Dim newRow As DataRow
            Dim property_Info As Reflection.PropertyInfo

            Dim count As Integer = 0

            ' The outer loop body runs once. The inner loop advances count to the list's length,
            ' so the columns are added a single time and the outer condition is then false.
            While count < p_loanannexcolformulaList.Count

                For Each pType As Reflection.PropertyInfo In properties
                    ' Nullable properties are generic, so their column type is taken from the type
                    ' argument in the type's name. For example, "System.Nullable`1[System.Int32]"
                    ' is cut from "[" to "[System.Int32]", stripped of brackets to "System.Int32",
                    ' and resolved by Type.GetType with throwOnError False and ignoreCase True.
                    If pType.PropertyType.IsGenericType Then
                        resultTable.Columns.Add(New DataColumn(pType.Name, Type.GetType(pType.PropertyType.ToString().Substring(pType.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Non-generic properties such as String use their own type directly as the
                        ' column type.
                        resultTable.Columns.Add(New DataColumn(pType.Name, pType.PropertyType))
                    End If
                Next

                While count < p_loanannexcolformulaList.Count

                    Dim p_loanannexcolformula As Pelravia.Bank.Model.p_LoanAnnexColFormula = p_loanannexcolformulaList(count)
                    newRow = resultTable.NewRow()

                    For Each property_Info In properties
                        ' GetValue is called here for the Nothing test and again below for the
                        ' value. A Nothing value is stored as DBNull.Value, which a DataRow uses
                        ' for an empty cell.
                        If property_Info.GetValue(p_loanannexcolformula, Nothing) Is Nothing Then
                            newRow(property_Info.Name) = DBNull.Value
                        Else
                            newRow(property_Info.Name) = property_Info.GetValue(p_loanannexcolformula, Nothing)
                        End If

                    Next

                    ' NewRow only creates a detached row with the table's schema; Rows.Add
                    ' attaches it. Rows are therefore added in list order.
                    resultTable.Rows.Add(newRow)

                    count += 1

                End While

            End While

            newRow = Nothing
            properties = Nothing
            Return resultTable

        End Function

        #End Region

    End Class

End Namespace
