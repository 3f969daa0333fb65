Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports System.Linq

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' This class is used to perform database related activity of [p_SchemeDetails] table
    ''' </summary>
    Public Class p_SchemeDetailsDalc
    
#Region " Insert Method "

        ''' <summary>
        ''' This method is used to insert a record to [p_SchemeDetails] table in to database using a transaction and retrieves the auto incremented identity value
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Sub Insert(ByVal p_schemedetails As p_SchemeDetails)

            ' Delegates to the full Insert with no transaction and an empty connection string
            ' name, so the connection name comes from ConfigManager. The literal 0 fills the ByRef
            ' identity argument, so the key the database generates for the new row is discarded.
            ' Callers that need that key must use an overload that takes SchemeDetailsId.
            p_SchemeDetailsDalc.Insert(p_schemedetails, Nothing, String.Empty, 0)

        End Sub

        ''' <summary>
        ''' This method is used to insert a record to [p_SchemeDetails] table in to database using a transaction and retrieves the auto incremented identity value
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Sub Insert(ByVal p_schemedetails As p_SchemeDetails, ByVal connectionStringName As String)

            ' Works like the single-argument form, but against the named connection string entry;
            ' an empty or Nothing name still falls back to the default. The generated identity is
            ' again written into the literal 0 and lost.
            p_SchemeDetailsDalc.Insert(p_schemedetails, Nothing, connectionStringName, 0)

        End Sub

        ''' <summary>
        ''' This method is used to insert a record to [p_SchemeDetails] table in to database using a transaction and retrieves the auto incremented identity value
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Sub Insert(ByVal p_schemedetails As p_SchemeDetails, ByRef SchemeDetailsId As Integer)

            ' The caller's variable is passed through ByRef, so when the call returns
            ' SchemeDetailsId holds the identity value the insert batch returned. Example: if the
            ' table's next identity is 57, the caller's variable reads 57 afterwards. The default
            ' connection string name is used and no transaction is involved.
            p_SchemeDetailsDalc.Insert(p_schemedetails, Nothing, String.Empty, SchemeDetailsId)

        End Sub

        ''' <summary>
        ''' This method is used to insert a record to [p_SchemeDetails] table in to database using a transaction and retrieves the auto incremented identity value
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Sub Insert(ByVal p_schemedetails As p_SchemeDetails, ByVal connectionStringName As String, ByRef SchemeDetailsId As Integer)

            ' Combines a named connection string with the ByRef identity. Passing String.Empty
            ' here behaves exactly like the overload without a name, because the full overload
            ' tests the name with IsNullOrEmpty.
            p_SchemeDetailsDalc.Insert(p_schemedetails, Nothing, connectionStringName, SchemeDetailsId)

        End Sub

        ''' <summary>
        ''' This method is used to insert a record to [p_SchemeDetails] table in to database using a transaction and retrieves the auto incremented identity value
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Sub Insert(ByVal p_schemedetails As p_SchemeDetails, ByVal transaction As DbTransaction, ByRef SchemeDetailsId As Integer)

            ' Runs the insert inside the caller's transaction, so the new row only persists if the
            ' caller commits it. The connection is left open for the caller. The ByRef variable
            ' receives the new identity even before the commit.
            p_SchemeDetailsDalc.Insert(p_schemedetails, transaction, String.Empty, SchemeDetailsId)

        End Sub

        ''' <summary>
        ''' This method is used to insert a record to [p_SchemeDetails] table in to database using a transaction and retrieves the auto incremented identity value
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Sub Insert(ByVal p_schemedetails As p_SchemeDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            ' Uses the caller's transaction and a named connection string entry, and discards the
            ' identity into the literal 0. The command runs on the transaction rather than on a
            ' connection this method opens, so nothing is closed afterwards.
            p_SchemeDetailsDalc.Insert(p_schemedetails, transaction, connectionStringName, 0)

        End Sub

        ''' <summary>
        ''' This method is used to insert a record to [p_SchemeDetails] table in to database using a transaction and retrieves the auto incremented identity value
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Sub Insert(ByVal p_schemedetails As p_SchemeDetails, ByVal transaction As DbTransaction)

            ' Uses the caller's transaction with the default connection string name; the generated
            ' identity is discarded.
            p_SchemeDetailsDalc.Insert(p_schemedetails, transaction, String.Empty, 0)

        End Sub

        ''' <summary>
        ''' This method is used to insert a record to [p_SchemeDetails] table in to database using a transaction and retrieves the auto incremented identity value
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Sub Insert(ByVal p_schemedetails As p_SchemeDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SchemeDetailsId As Integer)

            ' Every other Insert overload ends here, so this is the only place the insert SQL is
            ' built and run. The Database object comes from Enterprise Library's DatabaseFactory,
            ' which looks up the given name among the configured connection strings.
            Dim database As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. Update,
            ' Delete and Retrieve pick their Database object with the same rule.
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand

            ' The statement is assembled as text with named placeholders. No property value is
            ' ever put into the SQL text; each one travels as a parameter.
            Dim sqlCommand As New StringBuilder

            sqlCommand.Append("insert into p_SchemeDetails(")
            ' SchemeDetailsId is not in this list because the database assigns it and
            ' scope_identity reads it back. VALUES pairs columns with placeholders by position, so
            ' the 24 names here must stay in the same order as the 24 placeholders below. Adding a
            ' column means adding it to both lists and adding one more parameter.
            sqlCommand.Append("[SchemeId], [CalFrequencyId], [SanctionAutorityId], [DisbursementAutorityId], [LoanChargesId], [CalculationTypeId], [InterestCompoundingFrequencyId], [InterestApplicationFrequencyId], [MinPeriod], [MaxPeriod], [MinSanctionAmount], [MaxSanctionAmount], [MinInterestRate], [MaxInterestRate], [RepayFrequencyId], [MaxMoratoriumPeriod], [IsSubsidyAllowed], [InterestTypeId], [IsPostInttReceivable], [IsMultipleDisbAllowed], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix; on SQL Server, for example,
            ' "SchemeId" becomes "@SchemeId". The same call is used again when each parameter is
            ' added, so the placeholder in the text and the parameter's name always match. Only
            ' the first placeholder lacks a leading ", ".
            sqlCommand.AppendFormat("{0}", database.BuildParameterName("SchemeId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CalFrequencyId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("SanctionAutorityId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("DisbursementAutorityId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LoanChargesId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CalculationTypeId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("InterestCompoundingFrequencyId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("InterestApplicationFrequencyId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("MinPeriod"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("MaxPeriod"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("MinSanctionAmount"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("MaxSanctionAmount"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("MinInterestRate"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("MaxInterestRate"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("RepayFrequencyId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("MaxMoratoriumPeriod"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("IsSubsidyAllowed"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("InterestTypeId"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("IsPostInttReceivable"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("IsMultipleDisbAllowed"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")

            ' scope_identity is a SQL Server function, and it runs in the same batch as the
            ' insert. ExecuteScalar therefore returns the identity this statement generated in its
            ' own scope, rather than one created by a trigger or another session.
            sqlCommand.Append(" select scope_identity()")

            ' GetSqlStringCommand makes a CommandType.Text command from the finished text. No
            ' connection is attached at this point; the parameters are added next.
            command = database.GetSqlStringCommand(sqlCommand.ToString())


            ' One variable is reused for all 24 columns. Each If/Else assigns it before the
            ' matching AddInParameter, so a value from an earlier column is never carried over.
            Dim parameterValue As Object

            ' Every nullable property follows the same pattern. A value is sent as is; no value
            ' becomes DBNull.Value, so the column receives SQL NULL. ADO.NET would treat a
            ' parameter value of Nothing as a value that was never supplied, not as NULL.
            If p_schemedetails.SchemeId.HasValue Then
                parameterValue = p_schemedetails.SchemeId
            Else
                parameterValue = DBNull.Value
            End If
            ' Parameters are matched to the placeholders by name, so the order they are added in
            ' does not affect the result. The DbType given here sets how the provider types the
            ' value.
            database.AddInParameter(command, database.BuildParameterName("SchemeId"), DbType.Int32, parameterValue)

            If p_schemedetails.CalFrequencyId.HasValue Then
                parameterValue = p_schemedetails.CalFrequencyId
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("CalFrequencyId"), DbType.Int32, parameterValue)

            If p_schemedetails.SanctionAutorityId.HasValue Then
                parameterValue = p_schemedetails.SanctionAutorityId
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("SanctionAutorityId"), DbType.Int32, parameterValue)

            If p_schemedetails.DisbursementAutorityId.HasValue Then
                parameterValue = p_schemedetails.DisbursementAutorityId
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("DisbursementAutorityId"), DbType.Int32, parameterValue)

            If p_schemedetails.LoanChargesId.HasValue Then
                parameterValue = p_schemedetails.LoanChargesId
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("LoanChargesId"), DbType.Int32, parameterValue)

            If p_schemedetails.CalculationTypeId.HasValue Then
                parameterValue = p_schemedetails.CalculationTypeId
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("CalculationTypeId"), DbType.Int32, parameterValue)

            If p_schemedetails.InterestCompoundingFrequencyId.HasValue Then
                parameterValue = p_schemedetails.InterestCompoundingFrequencyId
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("InterestCompoundingFrequencyId"), DbType.Int32, parameterValue)

            If p_schemedetails.InterestApplicationFrequencyId.HasValue Then
                parameterValue = p_schemedetails.InterestApplicationFrequencyId
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("InterestApplicationFrequencyId"), DbType.Int32, parameterValue)

            If p_schemedetails.MinPeriod.HasValue Then
                parameterValue = p_schemedetails.MinPeriod
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("MinPeriod"), DbType.Int32, parameterValue)

            If p_schemedetails.MaxPeriod.HasValue Then
                parameterValue = p_schemedetails.MaxPeriod
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("MaxPeriod"), DbType.Int32, parameterValue)

            If p_schemedetails.MinSanctionAmount.HasValue Then
                parameterValue = p_schemedetails.MinSanctionAmount
            Else
                parameterValue = DBNull.Value
            End If
            ' The two amount columns and the two interest rate columns are sent as DbType.Decimal.
            ' The identifier, period and audit user columns are sent as Int32.
            database.AddInParameter(command, database.BuildParameterName("MinSanctionAmount"), DbType.Decimal, parameterValue)

            If p_schemedetails.MaxSanctionAmount.HasValue Then
                parameterValue = p_schemedetails.MaxSanctionAmount
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("MaxSanctionAmount"), DbType.Decimal, parameterValue)

            If p_schemedetails.MinInterestRate.HasValue Then
                parameterValue = p_schemedetails.MinInterestRate
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("MinInterestRate"), DbType.Decimal, parameterValue)

            If p_schemedetails.MaxInterestRate.HasValue Then
                parameterValue = p_schemedetails.MaxInterestRate
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("MaxInterestRate"), DbType.Decimal, parameterValue)

            If p_schemedetails.RepayFrequencyId.HasValue Then
                parameterValue = p_schemedetails.RepayFrequencyId
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("RepayFrequencyId"), DbType.Int32, parameterValue)

            If p_schemedetails.MaxMoratoriumPeriod.HasValue Then
                parameterValue = p_schemedetails.MaxMoratoriumPeriod
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("MaxMoratoriumPeriod"), DbType.Int32, parameterValue)

            If p_schemedetails.IsSubsidyAllowed.HasValue Then
                parameterValue = p_schemedetails.IsSubsidyAllowed
            Else
                parameterValue = DBNull.Value
            End If
            ' The three flag columns are sent as DbType.Boolean. A flag with no value becomes NULL
            ' rather than False.
            database.AddInParameter(command, database.BuildParameterName("IsSubsidyAllowed"), DbType.Boolean, parameterValue)

            If p_schemedetails.InterestTypeId.HasValue Then
                parameterValue = p_schemedetails.InterestTypeId
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("InterestTypeId"), DbType.Int32, parameterValue)

            If p_schemedetails.IsPostInttReceivable.HasValue Then
                parameterValue = p_schemedetails.IsPostInttReceivable
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("IsPostInttReceivable"), DbType.Boolean, parameterValue)

            If p_schemedetails.IsMultipleDisbAllowed.HasValue Then
                parameterValue = p_schemedetails.IsMultipleDisbAllowed
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("IsMultipleDisbAllowed"), DbType.Boolean, parameterValue)

            If p_schemedetails.CreatedBy.HasValue Then
                parameterValue = p_schemedetails.CreatedBy
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

            ' The two date columns add one more rule: a value equal to DateTime.MinValue is also
            ' sent as NULL. Example: a model whose CreatedOn was left at New DateTime() stores
            ' NULL, not a year-one date. A real timestamp is sent unchanged.
            If p_schemedetails.CreatedOn.HasValue AndAlso p_schemedetails.CreatedOn.Value <> DateTime.MinValue Then
                parameterValue = p_schemedetails.CreatedOn
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

            If p_schemedetails.LastModifiedBy.HasValue Then
                parameterValue = p_schemedetails.LastModifiedBy
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

            ' Same rule as CreatedOn: no value, or DateTime.MinValue, becomes NULL.
            If p_schemedetails.LastModifiedOn.HasValue AndAlso p_schemedetails.LastModifiedOn.Value <> DateTime.MinValue Then
                parameterValue = p_schemedetails.LastModifiedOn
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(command, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

            Try
                ' Without a transaction, the library supplies and opens a connection for this
                ' single call. With a transaction, the command joins that transaction. CInt
                ' converts the numeric value returned by scope_identity into the Integer that is
                ' written back through the ByRef argument.
                If transaction Is Nothing Then
                    SchemeDetailsId = CInt(database.ExecuteScalar(command))
                Else
                    SchemeDetailsId = CInt(database.ExecuteScalar(command, transaction))
                End If
            Catch ex As Exception
                ' The catch adds no handling of its own; any failure reaches the caller, and the
                ' Finally block still runs first.
                Throw ex
            Finally
                ' Only a connection this method is responsible for is closed: one with no caller
                ' transaction, attached to the command, and still open. A connection under the
                ' caller's transaction must stay open for the caller's later statements and for
                ' its commit or rollback.
                If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso _
                   command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End Try

        End Sub

#End Region

#Region " Update Method "

        ''' <summary>
        ''' This method is used to update a record in [p_SchemeDetails] table.
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Update(ByVal p_schemedetails As p_SchemeDetails) As Integer

            ' With no criteria, the full Update selects the row by the entity's SchemeDetailsId,
            ' with no transaction and the default connection. It returns the number of rows the
            ' database reports as changed.
            Return p_SchemeDetailsDalc.Update(p_schemedetails, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to update a record in [p_SchemeDetails] table using a transaction.
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Update(ByVal p_schemedetails As p_SchemeDetails, ByVal transaction As DbTransaction) As Integer

            ' Updates by key inside the caller's transaction. The change becomes permanent only
            ' when the caller commits, and the connection is left open.
            Return p_SchemeDetailsDalc.Update(p_schemedetails, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to update a record in [p_SchemeDetails] table using a transaction.
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Update(ByVal p_schemedetails As p_SchemeDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Updates by key inside the caller's transaction, using the named connection string
            ' entry to build the Database object.
            Return p_SchemeDetailsDalc.Update(p_schemedetails, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' This method is used to update a record in [p_SchemeDetails] table based on specified criteria
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Update(ByVal p_schemedetails As p_SchemeDetails, ByVal criteria As String) As Integer

            ' criteria is a raw SQL condition appended after "where" exactly as given, for example
            ' "SchemeId = 3". The entity's SchemeDetailsId is then ignored, and every row matching
            ' the condition receives the same SET values.
            Return p_SchemeDetailsDalc.Update(p_schemedetails, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to update a record in [p_SchemeDetails] table based on specified criteria
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Update(ByVal p_schemedetails As p_SchemeDetails, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            ' Updates by criteria without a transaction, against the named connection string
            ' entry.
            Return p_SchemeDetailsDalc.Update(p_schemedetails, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' This method is used to update a record in [p_SchemeDetails] table based on specified criteria using  a transaction
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Update(ByVal p_schemedetails As p_SchemeDetails, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            ' Updates by criteria inside the caller's transaction, with the default connection
            ' string name.
            Return p_SchemeDetailsDalc.Update(p_schemedetails, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to update a record in [p_SchemeDetails] table based on specified criteria using  a transaction
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Update(ByVal p_schemedetails As p_SchemeDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' All other Update overloads end here, and the connection name is chosen as in Insert.
            ' The work happens in two phases: first the SET list is built from the properties that
            ' hold a value, then one parameter is added for each placeholder in that list.
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim command As DbCommand
            ' The builder holds only the SET assignments at first. The "update ... set" prefix is
            ' inserted at position 0 later, so until then a length of zero means no column was
            ' chosen.
            Dim sqlCommand As New StringBuilder

            ' A property that is Nothing is left out of the SET list, so its column keeps its
            ' stored value; this makes Update a partial update. To write NULL, the caller assigns
            ' the type's MinValue instead, which the parameter phase turns into DBNull.
            If p_schemedetails.SchemeId IsNot Nothing Then


                ' A comma goes in only when an assignment is already present, so the first chosen
                ' column has no leading separator. Example: with only MinPeriod and MaxPeriod set,
                ' the list reads "MinPeriod = @MinPeriod, MaxPeriod = @MaxPeriod".
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("SchemeId = {0}", database.BuildParameterName("SchemeId"))

            End If

            If p_schemedetails.CalFrequencyId IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CalFrequencyId = {0}", database.BuildParameterName("CalFrequencyId"))

            End If

            If p_schemedetails.SanctionAutorityId IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("SanctionAutorityId = {0}", database.BuildParameterName("SanctionAutorityId"))

            End If

            If p_schemedetails.DisbursementAutorityId IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("DisbursementAutorityId = {0}", database.BuildParameterName("DisbursementAutorityId"))

            End If

            If p_schemedetails.LoanChargesId IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LoanChargesId = {0}", database.BuildParameterName("LoanChargesId"))

            End If

            If p_schemedetails.CalculationTypeId IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CalculationTypeId = {0}", database.BuildParameterName("CalculationTypeId"))

            End If

            If p_schemedetails.InterestCompoundingFrequencyId IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("InterestCompoundingFrequencyId = {0}", database.BuildParameterName("InterestCompoundingFrequencyId"))

            End If

            If p_schemedetails.InterestApplicationFrequencyId IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("InterestApplicationFrequencyId = {0}", database.BuildParameterName("InterestApplicationFrequencyId"))

            End If

            If p_schemedetails.MinPeriod IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MinPeriod = {0}", database.BuildParameterName("MinPeriod"))

            End If

            If p_schemedetails.MaxPeriod IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MaxPeriod = {0}", database.BuildParameterName("MaxPeriod"))

            End If

            ' The decimal amount and rate columns follow the same rule: they are included only
            ' when the property is not Nothing.
            If p_schemedetails.MinSanctionAmount IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MinSanctionAmount = {0}", database.BuildParameterName("MinSanctionAmount"))

            End If

            If p_schemedetails.MaxSanctionAmount IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MaxSanctionAmount = {0}", database.BuildParameterName("MaxSanctionAmount"))

            End If

            If p_schemedetails.MinInterestRate IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MinInterestRate = {0}", database.BuildParameterName("MinInterestRate"))

            End If

            If p_schemedetails.MaxInterestRate IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MaxInterestRate = {0}", database.BuildParameterName("MaxInterestRate"))

            End If

            If p_schemedetails.RepayFrequencyId IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("RepayFrequencyId = {0}", database.BuildParameterName("RepayFrequencyId"))

            End If

            If p_schemedetails.MaxMoratoriumPeriod IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MaxMoratoriumPeriod = {0}", database.BuildParameterName("MaxMoratoriumPeriod"))

            End If

            ' A flag is included whenever it is True or False. Only Nothing leaves the stored flag
            ' unchanged.
            If p_schemedetails.IsSubsidyAllowed IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsSubsidyAllowed = {0}", database.BuildParameterName("IsSubsidyAllowed"))

            End If

            If p_schemedetails.InterestTypeId IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("InterestTypeId = {0}", database.BuildParameterName("InterestTypeId"))

            End If

            If p_schemedetails.IsPostInttReceivable IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsPostInttReceivable = {0}", database.BuildParameterName("IsPostInttReceivable"))

            End If

            If p_schemedetails.IsMultipleDisbAllowed IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("IsMultipleDisbAllowed = {0}", database.BuildParameterName("IsMultipleDisbAllowed"))

            End If

            ' The audit columns are treated like any other column. A record loaded with Retrieve
            ' and saved back therefore rewrites CreatedBy and CreatedOn with the values it was
            ' loaded with.
            If p_schemedetails.CreatedBy IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))

            End If

            If p_schemedetails.CreatedOn IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))

            End If

            If p_schemedetails.LastModifiedBy IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))

            End If

            If p_schemedetails.LastModifiedOn IsNot Nothing Then


                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))

            End If

            ' When no property holds a value, the method returns 0 before any SQL is run or any
            ' connection is opened. The caller sees the same result as when no row matched.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Without criteria, the statement targets the single row whose SchemeDetailsId
            ' parameter is added at the end. With criteria, the caller's text becomes the entire
            ' WHERE condition.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  SchemeDetailsId = {0}", database.BuildParameterName("SchemeDetailsId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is added last. Example: MinPeriod = 12 with no criteria gives "update
            ' p_SchemeDetails set MinPeriod = @MinPeriod  where  SchemeDetailsId =
            ' @SchemeDetailsId". The doubled spaces are allowed in SQL.
            sqlCommand.Insert(0, "update p_SchemeDetails set ")

            ' The command text is final at this point. The parameters added next must cover every
            ' placeholder that appears in it.
            command = database.GetSqlStringCommand(sqlCommand.ToString())

            ' Each IsNot Nothing test in this phase mirrors the one in the SET phase. A
            ' placeholder with no matching parameter makes execution fail, so the two phases must
            ' stay in step when a column is added or removed.
            If p_schemedetails.SchemeId IsNot Nothing Then

                ' Int32.MinValue is the marker for writing NULL. Example: SchemeId =
                ' Int32.MinValue stores NULL; SchemeId = 0 stores 0; SchemeId = Nothing leaves the
                ' column out of the statement.
                If p_schemedetails.SchemeId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("SchemeId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("SchemeId"), DbType.Int32, p_schemedetails.SchemeId)
                End If

            End If

            If p_schemedetails.CalFrequencyId IsNot Nothing Then

                If p_schemedetails.CalFrequencyId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("CalFrequencyId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("CalFrequencyId"), DbType.Int32, p_schemedetails.CalFrequencyId)
                End If

            End If

            If p_schemedetails.SanctionAutorityId IsNot Nothing Then

                If p_schemedetails.SanctionAutorityId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("SanctionAutorityId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("SanctionAutorityId"), DbType.Int32, p_schemedetails.SanctionAutorityId)
                End If

            End If

            If p_schemedetails.DisbursementAutorityId IsNot Nothing Then

                If p_schemedetails.DisbursementAutorityId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("DisbursementAutorityId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("DisbursementAutorityId"), DbType.Int32, p_schemedetails.DisbursementAutorityId)
                End If

            End If

            If p_schemedetails.LoanChargesId IsNot Nothing Then

                If p_schemedetails.LoanChargesId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("LoanChargesId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("LoanChargesId"), DbType.Int32, p_schemedetails.LoanChargesId)
                End If

            End If

            If p_schemedetails.CalculationTypeId IsNot Nothing Then

                If p_schemedetails.CalculationTypeId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("CalculationTypeId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("CalculationTypeId"), DbType.Int32, p_schemedetails.CalculationTypeId)
                End If

            End If

            If p_schemedetails.InterestCompoundingFrequencyId IsNot Nothing Then

                If p_schemedetails.InterestCompoundingFrequencyId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("InterestCompoundingFrequencyId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("InterestCompoundingFrequencyId"), DbType.Int32, p_schemedetails.InterestCompoundingFrequencyId)
                End If

            End If

            If p_schemedetails.InterestApplicationFrequencyId IsNot Nothing Then

                If p_schemedetails.InterestApplicationFrequencyId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("InterestApplicationFrequencyId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("InterestApplicationFrequencyId"), DbType.Int32, p_schemedetails.InterestApplicationFrequencyId)
                End If

            End If

            ' The period columns use the same Int32.MinValue marker for NULL.
            If p_schemedetails.MinPeriod IsNot Nothing Then

                If p_schemedetails.MinPeriod = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("MinPeriod"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("MinPeriod"), DbType.Int32, p_schemedetails.MinPeriod)
                End If

            End If

            If p_schemedetails.MaxPeriod IsNot Nothing Then

                If p_schemedetails.MaxPeriod = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("MaxPeriod"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("MaxPeriod"), DbType.Int32, p_schemedetails.MaxPeriod)
                End If

            End If

            If p_schemedetails.MinSanctionAmount IsNot Nothing Then
                ' The decimal columns use Decimal.MinValue as their NULL marker. Any other value,
                ' zero and negatives included, is written unchanged.
                If p_schemedetails.MinSanctionAmount = Decimal.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("MinSanctionAmount"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("MinSanctionAmount"), DbType.Decimal, p_schemedetails.MinSanctionAmount)
                End If
            End If

            If p_schemedetails.MaxSanctionAmount IsNot Nothing Then
                If p_schemedetails.MaxSanctionAmount = Decimal.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("MaxSanctionAmount"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("MaxSanctionAmount"), DbType.Decimal, p_schemedetails.MaxSanctionAmount)
                End If
            End If

            If p_schemedetails.MinInterestRate IsNot Nothing Then
                If p_schemedetails.MinInterestRate = Decimal.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("MinInterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("MinInterestRate"), DbType.Decimal, p_schemedetails.MinInterestRate)
                End If
            End If

            If p_schemedetails.MaxInterestRate IsNot Nothing Then
                If p_schemedetails.MaxInterestRate = Decimal.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("MaxInterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("MaxInterestRate"), DbType.Decimal, p_schemedetails.MaxInterestRate)
                End If
            End If

            If p_schemedetails.RepayFrequencyId IsNot Nothing Then

                If p_schemedetails.RepayFrequencyId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("RepayFrequencyId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("RepayFrequencyId"), DbType.Int32, p_schemedetails.RepayFrequencyId)
                End If

            End If

            If p_schemedetails.MaxMoratoriumPeriod IsNot Nothing Then

                If p_schemedetails.MaxMoratoriumPeriod = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("MaxMoratoriumPeriod"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("MaxMoratoriumPeriod"), DbType.Int32, p_schemedetails.MaxMoratoriumPeriod)
                End If

            End If

            ' The flags have no NULL marker. True or False is written as given, so Update cannot
            ' set these columns back to NULL, while Insert can.
            If p_schemedetails.IsSubsidyAllowed IsNot Nothing Then
                database.AddInParameter(command, database.BuildParameterName("IsSubsidyAllowed"), DbType.Boolean, p_schemedetails.IsSubsidyAllowed)
            End If

            If p_schemedetails.InterestTypeId IsNot Nothing Then

                If p_schemedetails.InterestTypeId = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("InterestTypeId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("InterestTypeId"), DbType.Int32, p_schemedetails.InterestTypeId)
                End If

            End If

            If p_schemedetails.IsPostInttReceivable IsNot Nothing Then
                database.AddInParameter(command, database.BuildParameterName("IsPostInttReceivable"), DbType.Boolean, p_schemedetails.IsPostInttReceivable)
            End If

            If p_schemedetails.IsMultipleDisbAllowed IsNot Nothing Then
                database.AddInParameter(command, database.BuildParameterName("IsMultipleDisbAllowed"), DbType.Boolean, p_schemedetails.IsMultipleDisbAllowed)
            End If

            ' The audit user columns follow the Int32.MinValue rule like the identifier columns.
            If p_schemedetails.CreatedBy IsNot Nothing Then

                If p_schemedetails.CreatedBy = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("CreatedBy"), DbType.Int32, p_schemedetails.CreatedBy)
                End If

            End If

            If p_schemedetails.CreatedOn IsNot Nothing Then
                ' DateTime.MinValue becomes NULL, matching the rule Insert applies to the same two
                ' date columns.
                If p_schemedetails.CreatedOn = DateTime.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_schemedetails.CreatedOn)
                End If
            End If

            If p_schemedetails.LastModifiedBy IsNot Nothing Then

                If p_schemedetails.LastModifiedBy = Int32.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_schemedetails.LastModifiedBy)
                End If

            End If

            If p_schemedetails.LastModifiedOn IsNot Nothing Then
                If p_schemedetails.LastModifiedOn = DateTime.MinValue Then
                    database.AddInParameter(command, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(command, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_schemedetails.LastModifiedOn)
                End If
            End If

            ' The key parameter is added only on the key path. SchemeDetailsId never appears in
            ' the SET list, so Update can select a row by its key but never changes the key
            ' itself.
            If String.IsNullOrEmpty(criteria) Then
                database.AddInParameter(command, database.BuildParameterName("SchemeDetailsId"), DbType.Int32, p_schemedetails.SchemeDetailsId)
            End If

            Dim rowsAffected As Integer

            Try
                ' Without a transaction, the library opens its own connection for this one
                ' statement. With a transaction, the statement runs inside it and the caller
                ' decides whether to commit.
                If transaction Is Nothing Then
                    rowsAffected = database.ExecuteNonQuery(command)
                Else
                    rowsAffected = database.ExecuteNonQuery(command, transaction)
                End If


            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no caller transaction owns it and it is still
                ' open, for the same reason as in Insert.
                If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso _
                   command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End Try

            ' This is the count reported by ExecuteNonQuery. It is 0 when the key matches no row,
            ' and with criteria it can be any number of rows.
            Return rowsAffected

        End Function

#End Region

#Region " Delete Methods "

        ''' <summary>
        ''' This method is used to delete a record from [p_SchemeDetails] table.
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Delete(ByVal p_schemedetails As p_SchemeDetails) As Integer

            ' Deletes the row whose SchemeDetailsId matches the entity's key, with no transaction
            ' and the default connection. Returns the number of rows removed.
            Return p_SchemeDetailsDalc.Delete(p_schemedetails, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to delete a record from [p_SchemeDetails] table using a transaction.
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Delete(ByVal p_schemedetails As p_SchemeDetails, ByVal transaction As DbTransaction) As Integer

            ' Deletes by key inside the caller's transaction. The row is gone for good only after
            ' the caller commits.
            Return p_SchemeDetailsDalc.Delete(p_schemedetails, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to delete a record from [p_SchemeDetails] table using a transaction.
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        Public Shared Function Delete(ByVal p_schemedetails As p_SchemeDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Deletes by key inside the caller's transaction, using the named connection string
            ' entry.
            Return p_SchemeDetailsDalc.Delete(p_schemedetails, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' This method is used to delete record(s) from [p_SchemeDetails] table based on specified criteria.
        ''' </summary>
        ''' <param name="criteria">Represents criteria for deleting records</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            ' The criteria-only overloads pass Nothing as the entity, so criteria must not be
            ' empty. With empty criteria the full Delete takes the key path and reads
            ' SchemeDetailsId from that Nothing entity.
            Return p_SchemeDetailsDalc.Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to delete record(s) from [p_SchemeDetails] table based on specified criteria.
        ''' </summary>
        ''' <param name="criteria">Represents criteria for deleting records</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            ' Deletes by criteria against the named connection string entry. The same non-empty
            ' criteria requirement applies.
            Return p_SchemeDetailsDalc.Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' This method is used to delete record(s) from [p_SchemeDetails] table based on specified criteria.
        ''' </summary>
        ''' <param name="criteria">Represents criteria for deleting records</param>
        ''' <param name="transaction">Represents a transaction object for deleting the record in transactional state</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            ' Deletes by criteria inside the caller's transaction. The criteria must be non-empty
            ' here as well, because the entity passed on is Nothing.
            Return p_SchemeDetailsDalc.Delete(Nothing, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to delete record(s) from [p_SchemeDetails] table based on specified criteria.
        ''' </summary>
        ''' <param name="p_schemedetails">Represents instance of the </param>
        ''' <param name="criteria">Represents criteria for deleting records</param>
        ''' <param name="transaction">Represents a transaction object for deleting the record in transactional state</param>
        Public Shared Function Delete(ByVal p_schemedetails As p_SchemeDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' All Delete overloads end here. When criteria is empty, the entity must be present;
            ' when criteria is given, the entity is never read.
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim command As DbCommand

            Dim sqlCommand As New StringBuilder

            sqlCommand.AppendFormat("delete from p_SchemeDetails")

            ' The key path deletes at most one row. The criteria path puts the caller's text after
            ' "where" as it stands. Example: criteria "SchemeId = 3" gives "delete from
            ' p_SchemeDetails where SchemeId = 3" and removes every detail row of that scheme.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where SchemeDetailsId =  {0}", database.BuildParameterName("SchemeDetailsId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            command = database.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                ' The placeholder exists only on the key path, so this parameter is added under
                ' the same test as the text that uses it.
                database.AddInParameter(command, database.BuildParameterName("SchemeDetailsId"), DbType.Int32, p_schemedetails.SchemeDetailsId)
            End If

            Dim rowsAffected As Integer

            Try
                ' Execution and connection handling follow the same pattern as in Insert and
                ' Update.
                If transaction Is Nothing Then
                    rowsAffected = database.ExecuteNonQuery(command)
                Else
                    rowsAffected = database.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Any connection the library left attached and open is closed here when no caller
                ' transaction is involved.
                If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso _
                   command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End Try

            ' This is the count reported by ExecuteNonQuery; 0 means nothing matched.
            Return rowsAffected

        End Function

#End Region

#Region " Retrieve Methods "

        ''' <summary>
        ''' This method is used to retrieve records from [p_SchemeDetails] based on specified criteria
        ''' </summary>
        ''' <param name="criteria">Represents criteria for retrieving records</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_SchemeDetails)

            ' select * returns every column, and BuildList reads each column by name. A narrower
            ' column list here would make BuildList fail on the first column it asks for that is
            ' missing.
            Dim statement As String = "select * from p_SchemeDetails"

            ' The criteria text is appended as it stands. Empty or Nothing criteria returns every
            ' row in the table. Example: "SchemeId = 3" gives "select * from p_SchemeDetails where
            ' SchemeId = 3".
            If Not String.IsNullOrEmpty(criteria) Then
                statement &= " where " & criteria
            End If

            ' Retrieve takes no transaction, so reads always run on a connection obtained from the
            ' connection string and never join an open transaction.
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The reader starts as Nothing so that the Finally test works even when ExecuteReader
            ' throws before anything is assigned.
            Dim dataReader As DbDataReader = Nothing

            Try
                dataReader = database.ExecuteReader(CommandType.Text, statement)
                ' BuildList reads every row into the list before the Finally block closes the
                ' reader. The returned list therefore does not depend on the reader or its
                ' connection staying open.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed even when BuildList fails partway through a row, so a
                ' failed read does not leave it open.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' This method is used to retrieve records from [p_SchemeDetails] based on specified criteria
        ''' </summary>
        Public Shared Function Retrieve() As List(Of p_SchemeDetails)

            ' Returns every row, using the default connection string name.
            Return p_SchemeDetailsDalc.Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to retrieve records from [p_SchemeDetails] based on specified criteria
        ''' </summary>
        ''' <param name="criteria">Represents criteria for retrieving records</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_SchemeDetails)

            ' Returns the rows matching the raw criteria text, using the default connection string
            ' name.
            Return p_SchemeDetailsDalc.Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        ''' This method is used to retrieve record from [p_SchemeDetails] for a given key(s)
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal schemedetailsid As Int32, ByVal connectionStringName As String) As p_SchemeDetails

            ' The key is formatted into the criteria text, for example 42 becomes "SchemeDetailsId
            ' = 42". It is an Int32, so the text is always a plain number.
            Dim p_schemedetailsList As List(Of p_SchemeDetails) = p_SchemeDetailsDalc.Retrieve(String.Format("SchemeDetailsId = {0}", schemedetailsid), connectionStringName)

            ' When no row matches, the result is Nothing rather than an exception. When several
            ' rows match, the first one in the order the reader returned is used.
            If p_schemedetailsList.Count = 0 Then
                Return Nothing
            Else
                Return p_schemedetailsList(0)
            End If

        End Function

        ''' <summary>
        ''' This method is used to retrieve record from [p_SchemeDetails] for a given key(s)
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal schemedetailsid As Int32) As p_SchemeDetails

            ' Looks up by key using the default connection string name.
            Return p_SchemeDetailsDalc.RetrieveByKey(schemedetailsid, String.Empty)

        End Function


        ''' <summary>
        ''' This method is used to build list of objects based on records in the IDataReader object
        ''' </summary>
        ''' <param name="dataReader">Represents an IDataReader object</param>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_SchemeDetails)

            ' An empty result gives an empty list, not Nothing. ToListOfObjects below behaves
            ' differently for an empty table.
            Dim p_schemedetailsList As New List(Of p_SchemeDetails)

            ' Read advances one row at a time and returns False after the last row. A new model
            ' object is created for each row, so no row shares an instance with another.
            While dataReader.Read()

                Dim p_schemedetails As New p_SchemeDetails()

                ' A column holding NULL is skipped, so its property keeps the value a freshly
                ' built object starts with. Reading by name requires the column to exist in the
                ' result; a missing name makes the reader's indexer throw.
                If Not IsDBNull(dataReader("SchemeDetailsId")) Then
                    p_schemedetails.SchemeDetailsId = CInt(dataReader("SchemeDetailsId"))
                End If

                If Not IsDBNull(dataReader("SchemeId")) Then
                    ' CInt converts the boxed column value. The identifier, period and audit user
                    ' columns are all read this way.
                    p_schemedetails.SchemeId = CInt(dataReader("SchemeId"))
                End If

                If Not IsDBNull(dataReader("CalFrequencyId")) Then
                    p_schemedetails.CalFrequencyId = CInt(dataReader("CalFrequencyId"))
                End If

                If Not IsDBNull(dataReader("SanctionAutorityId")) Then
                    p_schemedetails.SanctionAutorityId = CInt(dataReader("SanctionAutorityId"))
                End If

                If Not IsDBNull(dataReader("DisbursementAutorityId")) Then
                    p_schemedetails.DisbursementAutorityId = CInt(dataReader("DisbursementAutorityId"))
                End If

                If Not IsDBNull(dataReader("LoanChargesId")) Then
                    p_schemedetails.LoanChargesId = CInt(dataReader("LoanChargesId"))
                End If

                If Not IsDBNull(dataReader("CalculationTypeId")) Then
                    p_schemedetails.CalculationTypeId = CInt(dataReader("CalculationTypeId"))
                End If

                If Not IsDBNull(dataReader("InterestCompoundingFrequencyId")) Then
                    p_schemedetails.InterestCompoundingFrequencyId = CInt(dataReader("InterestCompoundingFrequencyId"))
                End If

                If Not IsDBNull(dataReader("InterestApplicationFrequencyId")) Then
                    p_schemedetails.InterestApplicationFrequencyId = CInt(dataReader("InterestApplicationFrequencyId"))
                End If

                If Not IsDBNull(dataReader("MinPeriod")) Then
                    p_schemedetails.MinPeriod = CInt(dataReader("MinPeriod"))
                End If

                If Not IsDBNull(dataReader("MaxPeriod")) Then
                    p_schemedetails.MaxPeriod = CInt(dataReader("MaxPeriod"))
                End If

                If Not IsDBNull(dataReader("MinSanctionAmount")) Then
                    ' CDec reads the amount and rate columns, matching the Decimal type used when
                    ' they are written.
                    p_schemedetails.MinSanctionAmount = CDec(dataReader("MinSanctionAmount"))
                End If

                If Not IsDBNull(dataReader("MaxSanctionAmount")) Then
                    p_schemedetails.MaxSanctionAmount = CDec(dataReader("MaxSanctionAmount"))
                End If

                If Not IsDBNull(dataReader("MinInterestRate")) Then
                    p_schemedetails.MinInterestRate = CDec(dataReader("MinInterestRate"))
                End If

                If Not IsDBNull(dataReader("MaxInterestRate")) Then
                    p_schemedetails.MaxInterestRate = CDec(dataReader("MaxInterestRate"))
                End If

                If Not IsDBNull(dataReader("RepayFrequencyId")) Then
                    p_schemedetails.RepayFrequencyId = CInt(dataReader("RepayFrequencyId"))
                End If

                If Not IsDBNull(dataReader("MaxMoratoriumPeriod")) Then
                    p_schemedetails.MaxMoratoriumPeriod = CInt(dataReader("MaxMoratoriumPeriod"))
                End If

                If Not IsDBNull(dataReader("IsSubsidyAllowed")) Then
                    ' CBool reads the flag columns.
                    p_schemedetails.IsSubsidyAllowed = CBool(dataReader("IsSubsidyAllowed"))
                End If

                If Not IsDBNull(dataReader("InterestTypeId")) Then
                    p_schemedetails.InterestTypeId = CInt(dataReader("InterestTypeId"))
                End If

                If Not IsDBNull(dataReader("IsPostInttReceivable")) Then
                    p_schemedetails.IsPostInttReceivable = CBool(dataReader("IsPostInttReceivable"))
                End If

                If Not IsDBNull(dataReader("IsMultipleDisbAllowed")) Then
                    p_schemedetails.IsMultipleDisbAllowed = CBool(dataReader("IsMultipleDisbAllowed"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_schemedetails.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' CDate reads the date columns. A NULL stored by Insert or Update is skipped
                    ' by the IsDBNull test above rather than converted.
                    p_schemedetails.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_schemedetails.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_schemedetails.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                ' The object is added only after every column has been copied into it.
                p_schemedetailsList.Add(p_schemedetails)

            End While

            Return p_schemedetailsList

        End Function

#End Region

#Region " ToList Method "

        ''' <summary>
        ''' Builds model objects from a DataTable by reflection, matching each public property of
        ''' the model to a column of the same name. It returns Nothing, not an empty list, when the
        ''' table has no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_SchemeDetails)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim p_schemedetailsList As List(Of p_SchemeDetails) = New List(Of p_SchemeDetails)
            Dim p_schemedetails As p_SchemeDetails = New p_SchemeDetails
            ' The property list is taken once from a new instance and reused for every row. That
            ' first instance is replaced before any row is copied.
            Dim properties As PropertyInfo() = p_schemedetails.[GetType]().GetProperties()
            Dim processi As Integer = 0
            While dt.Rows.Count > processi
                Dim dr As DataRow = dt.Rows(processi)
                p_schemedetails = New p_SchemeDetails
                For Each p As PropertyInfo In properties
                    ' Each property needs a column with exactly its name. If one is missing, the
                    ' DataRow indexer throws. The value is assigned without conversion, so the
                    ' column's type must be one the property accepts; an Int32 column fits an
                    ' Integer property whether or not it is nullable.
                    If dr(p.Name) Is DBNull.Value Then
                        ' A NULL cell sets the property to Nothing, which leaves a nullable
                        ' property with no value.
                        p.SetValue(p_schemedetails, Nothing, Nothing)
                    Else
                        p.SetValue(p_schemedetails, dr(p.Name), Nothing)
                    End If
                Next
                p_schemedetailsList.Add(p_schemedetails)
                ' The loop index advances once per row, so every row in the table produces exactly
                ' one object, in table order.
                processi = processi + 1
            End While
            p_schemedetails = Nothing
            properties = Nothing
            Return p_schemedetailsList
        End Function


        ''' <summary>
        ''' Does the reverse of ToListOfObjects: builds one DataTable column per public property and
        ''' one row per object. It returns Nothing when the list is empty. The column layout is
        ''' taken from the type of the first item.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_schemedetailsList As List(Of p_SchemeDetails)) As DataTable
            If p_schemedetailsList.Count = 0 Then Return Nothing
            Dim i As Integer = 0
            Dim p_schemedetails As Pelravia.Bank.Model.p_SchemeDetails = p_schemedetailsList(0)
            Dim properties As PropertyInfo() = p_schemedetails.[GetType]().GetProperties()
            Dim dtTemp As DataTable = New DataTable
            While i < properties.Length
                Dim p As PropertyInfo = properties(i)
                ' DataColumn does not accept Nullable types, so the underlying type is read from
                ' the type's name. Example: "System.Nullable`1[System.Int32]" is cut at the first
                ' "[" to "[System.Int32]", the brackets are removed to give "System.Int32", and
                ' Type.GetType resolves it without throwing and ignoring case.
                If p.PropertyType.IsGenericType Then
                    dtTemp.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' A non-generic property type is used as the column type directly.
                    dtTemp.Columns.Add(New DataColumn(p.Name, p.PropertyType))
                End If
                i = i + 1
            End While
            Dim processi As Integer = 0
            While p_schemedetailsList.Count > processi
                Dim dr As DataRow = Nothing
                ' NewRow creates a row shaped like the table's columns. The row only becomes part
                ' of the table when Rows.Add is called.
                dr = dtTemp.NewRow
                p_schemedetails = p_schemedetailsList(processi)
                Dim j As Integer = 0
                While j < properties.Length
                    Dim p As PropertyInfo = properties(j)
                    ' A property that is Nothing is stored as DBNull.Value, which is how a DataRow
                    ' represents a missing value.
                    If p.GetValue(p_schemedetails, Nothing) Is Nothing Then
                        dr(p.Name) = DBNull.Value
                    Else
                        ' A nullable property that has a value is returned by reflection as its
                        ' underlying boxed value, which matches the column type chosen above.
                        dr(p.Name) = p.GetValue(p_schemedetails, Nothing)
                    End If
                    j = j + 1
                End While
                ' Rows are added in list order, so row n of the table corresponds to item n of the
                ' list.
                dtTemp.Rows.Add(dr)
                processi = processi + 1
            End While
            p_schemedetails = Nothing
            properties = Nothing
            ' The table is new and not attached to any DataSet; the caller owns it from here on.
            Return dtTemp
        End Function

#End Region


    End Class
End Namespace
