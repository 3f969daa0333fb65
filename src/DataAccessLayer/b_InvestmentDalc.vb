#Region " Using directives "

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region


Namespace DataAccessLayer

    ''' <summary>
    ''' Shared data-access class for the b_Investment table; callers never create an instance. Each
    ''' database call builds its own Database object from a connection string name. Insert, Update
    ''' and Delete assemble parameterized SQL from the properties of a
    ''' Pelravia.Bank.Model.b_Investment. Retrieve runs a select and maps the rows back into objects
    ''' through BuildList. ToListOfObjects and ToDataTable convert between entity lists and
    ''' DataTables by reflection. Among the overloads, only the full Insert, Update and Delete and
    ''' the two-argument Retrieve build SQL. The other Insert, Update, Delete and Retrieve overloads
    ''' forward to them, passing Nothing or String.Empty for whatever they omit.
    ''' </summary>
    Public Class b_InvestmentDalc

#Region "Insert Method "

        ''' <summary>
        ''' Inserts using the default connection string and no transaction. The generated key goes
        ''' into a local variable and is discarded, so use an overload with a ByRef InvestmentId to
        ''' learn the new row's key.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_investment As Pelravia.Bank.Model.b_Investment)
            Dim InvestmentId As Integer = 0
            Insert(b_investment, Nothing, String.Empty, InvestmentId)
        End Sub

        ''' <summary>
        ''' Same as the one-argument Insert, but against the named connection string. An empty name
        ''' falls back to the default name inside the full overload. The new key is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal connectionStringName As String)
            Dim InvestmentId As Integer = 0
            Insert(b_investment, Nothing, connectionStringName, InvestmentId)
        End Sub

        ''' <summary>
        ''' Uses the default connection and no transaction. InvestmentId is passed ByRef, and on
        ''' success it receives the value returned by scope_identity after the insert, replacing
        ''' whatever the caller's variable held.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByRef InvestmentId As Integer)
            Insert(b_investment, Nothing, String.Empty, InvestmentId)
        End Sub

        ''' <summary>
        ''' Uses the named connection and returns the key through InvestmentId. Passing Nothing or
        ''' String.Empty for the name behaves like the overload without a name.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal connectionStringName As String, ByRef InvestmentId As Integer)
            Insert(b_investment, Nothing, connectionStringName, InvestmentId)
        End Sub

        ''' <summary>
        ''' Runs the insert inside the caller's transaction on the default connection and returns
        ''' the key through InvestmentId. The connection is left open afterwards, because the
        ''' transaction owns it and the caller still has to commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal transaction As DbTransaction, ByRef InvestmentId As Integer)
            Insert(b_investment, transaction, String.Empty, InvestmentId)
        End Sub

        ''' <summary>
        ''' Uses a transaction plus a named connection string; the key is discarded. The name
        ''' selects the Database object that builds the parameter names and the command, and the
        ''' statement then runs through db.ExecuteScalar with that transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim InvestmentId As Integer = 0
            Insert(b_investment, transaction, connectionStringName, InvestmentId)
        End Sub

        ''' <summary>
        ''' Uses a transaction on the default connection; the key is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal transaction As DbTransaction)
            Dim InvestmentId As Integer = 0
            Insert(b_investment, transaction, String.Empty, InvestmentId)
        End Sub

        ''' <summary>
        ''' Does the actual insert for every overload. It picks a Database and builds an insert of
        ''' 70 columns: every column BuildList reads except InvestmentId. It appends select
        ''' scope_identity(), binds one parameter per column from the entity, and runs everything
        ''' with ExecuteScalar, so the identity generated for the new row comes back in the same
        ''' round trip. Unlike Update, every column is always written, so an unset property becomes
        ''' NULL in the row rather than being skipped. b_investment must not be Nothing, because its
        ''' properties are read before any database call.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef InvestmentId As Integer)
            ' db starts as Nothing and is always replaced by one of the two branches below before
            ' it is used.
            Dim db As Database = Nothing

            ' An empty or Nothing name falls back to the name held in
            ' ConfigManager.ConnectionStringName. Any other name goes straight to
            ' DatabaseFactory.CreateDatabase, so one insert can target another configured database
            ' without changing the shared setting.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' dbCommand is created only after the SQL text is complete. paramValue is a single
            ' Object slot refilled before each AddInParameter. AddInParameter keeps the value it
            ' was handed, so reassigning paramValue for the next column does not change parameters
            ' already added.
            Dim dbCommand As DbCommand
            Dim paramValue As Object

            ' The SQL text is assembled in a StringBuilder. Only placeholder names from
            ' BuildParameterName are embedded in the text; entity values travel separately as
            ' parameters added further down.
            Dim sqlCommand As New System.Text.StringBuilder
            sqlCommand.Append("insert into b_Investment(")
            ' The bracketed column list and the VALUES placeholders appended next must keep
            ' exactly the same order and count, because the database pairs them by position.
            ' Adding a column means three edits: add it here, add a placeholder in the matching
            ' spot below, and add a parameter for it. InvestmentId is absent because the database
            ' produces its value, which is read back through scope_identity.
            sqlCommand.Append("[Accountid], [InvestmentTypeId], [ReceiptNo], [NoOfShares], [IsSLR], [InvestTypeId], [InvestSecurityCatId], [IsQuoted], [IsMatualFundOriented], [IsSale], [IsCapitalTier1], [NoOfUnit], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [eq_Status], [CustomerNo], [CustomerName], [UnitValue], [ValueDate], [DealDate], [DealRate], [FaceValue], [PrincipalAmount], [IntrestRate], [SecurityValue], [RedemptionDate], [CouponFreq], [LastIpDate], [AccuredInterest], [NoOfDays], [SattelmentAmount], [DescriptionType], [TotDepcriciationAmt], [Pan], [TanNo], [CustSGLNo], [DematNo], [BrokerAmt], [Particulars], [BrokerName], [db_PermissionNo], [db_DepositDate], [db_DepositAmt], [db_CalculationType], [db_IntByMethod], [db_IntReceivableMode], [db_MaturityDate], [db_MaturityAmount], [db_IntReceivable], [db_IntReceivedOn], [db_DepositFundGL], [db_DepositFundAccountNo], [PeriodType], [Period], [eq_BankCode], [eq_BankName], [eq_SecurityAmt], [eq_ShareAmt], [eq_InvestmentDate], [eq_InvestmentAmt], [eq_IntRate], [eq_IntCalType], [eq_Frequency], [eq_Divident], [eq_MaturityAmt], [YrDepcriciationAmt], [db_PermissionDate], [IsRenewal]")
            sqlCommand.Append(") values( ")
            ' The first placeholder has no leading comma and every later one starts with one. On a
            ' SQL Server database, whose BuildParameterName prefixes @, this gives
            ' "(@Accountid,@InvestmentTypeId,...".
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("Accountid"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InvestmentTypeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ReceiptNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NoOfShares"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsSLR"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InvestTypeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InvestSecurityCatId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsQuoted"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsMatualFundOriented"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsSale"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsCapitalTier1"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NoOfUnit"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_Status"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CustomerNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CustomerName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("UnitValue"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ValueDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DealDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DealRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FaceValue"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PrincipalAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IntrestRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SecurityValue"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("RedemptionDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CouponFreq"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastIpDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccuredInterest"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NoOfDays"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SattelmentAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DescriptionType"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TotDepcriciationAmt"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Pan"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TanNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CustSGLNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DematNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BrokerAmt"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Particulars"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BrokerName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_PermissionNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_DepositDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_DepositAmt"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_CalculationType"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_IntByMethod"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_IntReceivableMode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_MaturityDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_MaturityAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_IntReceivable"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_IntReceivedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_DepositFundGL"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_DepositFundAccountNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PeriodType"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Period"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_BankCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_BankName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_SecurityAmt"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_ShareAmt"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_InvestmentDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_InvestmentAmt"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_IntRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_IntCalType"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_Frequency"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_Divident"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("eq_MaturityAmt"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("YrDepcriciationAmt"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("db_PermissionDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsRenewal"))
            ' Closes the VALUES list. Only the identity select follows.
            sqlCommand.Append(")")
            ' Appended with just a space, so both statements go in one batch. The insert runs,
            ' then select scope_identity() returns the identity that insert generated as a single
            ' scalar, which ExecuteScalar picks up. scope_identity ignores identities generated in
            ' other scopes, so a trigger inserting into another identity table does not change the
            ' value returned.
            sqlCommand.Append(" select scope_identity()")

            ' A plain text command. Parameters are attached afterwards by name, and each name goes
            ' through BuildParameterName again so it matches its placeholder in the text exactly.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' This pattern repeats for every nullable value property below. A property with no
            ' value is sent as DBNull.Value, which stores NULL; a present value is boxed as is.
            ' For example, Accountid = 12 sends 12, and Accountid = Nothing sends NULL. There is
            ' no sentinel check on integers here, so Int32.MinValue is stored as that number,
            ' whereas Update turns it into NULL.
            If b_investment.Accountid.HasValue Then
                paramValue = b_investment.Accountid
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Accountid"), DbType.Int32, paramValue)

            If b_investment.InvestmentTypeId.HasValue Then
                paramValue = b_investment.InvestmentTypeId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InvestmentTypeId"), DbType.Int32, paramValue)

            ' String properties are tested with IsNot Nothing instead of HasValue. Nothing becomes
            ' NULL, while an empty string is not Nothing and is stored as an empty string.
            If b_investment.ReceiptNo IsNot Nothing Then
                paramValue = b_investment.ReceiptNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ReceiptNo"), DbType.String, paramValue)

            If b_investment.NoOfShares.HasValue Then
                paramValue = b_investment.NoOfShares
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("NoOfShares"), DbType.Int32, paramValue)

            ' Booleans follow the same rule with DbType.Boolean. A flag without a value is stored
            ' as NULL, not False, and BuildList later leaves such a flag unassigned when it reads
            ' the row back.
            If b_investment.IsSLR.HasValue Then
                paramValue = b_investment.IsSLR
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsSLR"), DbType.Boolean, paramValue)

            If b_investment.InvestTypeId.HasValue Then
                paramValue = b_investment.InvestTypeId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InvestTypeId"), DbType.Int32, paramValue)

            If b_investment.InvestSecurityCatId.HasValue Then
                paramValue = b_investment.InvestSecurityCatId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InvestSecurityCatId"), DbType.Int32, paramValue)

            If b_investment.IsQuoted.HasValue Then
                paramValue = b_investment.IsQuoted
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsQuoted"), DbType.Boolean, paramValue)

            If b_investment.IsMatualFundOriented.HasValue Then
                paramValue = b_investment.IsMatualFundOriented
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsMatualFundOriented"), DbType.Boolean, paramValue)

            If b_investment.IsSale.HasValue Then
                paramValue = b_investment.IsSale
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsSale"), DbType.Boolean, paramValue)

            If b_investment.IsCapitalTier1.HasValue Then
                paramValue = b_investment.IsCapitalTier1
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsCapitalTier1"), DbType.Boolean, paramValue)

            If b_investment.NoOfUnit.HasValue Then
                paramValue = b_investment.NoOfUnit
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("NoOfUnit"), DbType.Int32, paramValue)

            ' CreatedBy and LastModifiedBy are copied from the entity like any other column.
            ' Nothing in this method stamps a user or time, so the caller has to fill in the audit
            ' fields before inserting.
            If b_investment.CreatedBy.HasValue Then
                paramValue = b_investment.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            ' Date columns add a second test: DateTime.MinValue is sent as NULL, just like
            ' Nothing. MinValue lies below the range of SQL Server's datetime type, so passing it
            ' with DbType.DateTime would fail. Treating it as "no date" lets an entity with a
            ' never-assigned date still insert. Example: CreatedOn = Nothing or MinValue stores
            ' NULL, and any date inside the column's range is stored as given.
            If b_investment.CreatedOn.HasValue AndAlso b_investment.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = b_investment.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If b_investment.LastModifiedBy.HasValue Then
                paramValue = b_investment.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            ' LastModifiedOn follows the same MinValue rule. It is written only from the entity,
            ' so an insert records whatever modification stamp the caller set.
            If b_investment.LastModifiedOn.HasValue AndAlso b_investment.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = b_investment.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            If b_investment.eq_Status.HasValue Then
                paramValue = b_investment.eq_Status
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_Status"), DbType.Int32, paramValue)

            If b_investment.CustomerNo IsNot Nothing Then
                paramValue = b_investment.CustomerNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CustomerNo"), DbType.String, paramValue)

            If b_investment.CustomerName IsNot Nothing Then
                paramValue = b_investment.CustomerName
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CustomerName"), DbType.String, paramValue)

            ' Monetary and rate fields use DbType.Decimal. The boxed Decimal is passed here
            ' without rounding, so fitting it to the column's precision and scale is left to the
            ' database.
            If b_investment.UnitValue.HasValue Then
                paramValue = b_investment.UnitValue
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("UnitValue"), DbType.Decimal, paramValue)

            ' ValueDate and DealDate use the same two-part date test, so a date left at MinValue
            ' arrives as NULL rather than as an out-of-range value.
            If b_investment.ValueDate.HasValue AndAlso b_investment.ValueDate.Value <> DateTime.MinValue Then
                paramValue = b_investment.ValueDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ValueDate"), DbType.DateTime, paramValue)

            If b_investment.DealDate.HasValue AndAlso b_investment.DealDate.Value <> DateTime.MinValue Then
                paramValue = b_investment.DealDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DealDate"), DbType.DateTime, paramValue)

            If b_investment.DealRate.HasValue Then
                paramValue = b_investment.DealRate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DealRate"), DbType.Decimal, paramValue)

            If b_investment.FaceValue.HasValue Then
                paramValue = b_investment.FaceValue
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FaceValue"), DbType.Decimal, paramValue)

            If b_investment.PrincipalAmount.HasValue Then
                paramValue = b_investment.PrincipalAmount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, paramValue)

            If b_investment.IntrestRate.HasValue Then
                paramValue = b_investment.IntrestRate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IntrestRate"), DbType.Decimal, paramValue)

            If b_investment.SecurityValue.HasValue Then
                paramValue = b_investment.SecurityValue
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SecurityValue"), DbType.Decimal, paramValue)

            If b_investment.RedemptionDate.HasValue AndAlso b_investment.RedemptionDate.Value <> DateTime.MinValue Then
                paramValue = b_investment.RedemptionDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("RedemptionDate"), DbType.DateTime, paramValue)

            If b_investment.CouponFreq.HasValue Then
                paramValue = b_investment.CouponFreq
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CouponFreq"), DbType.Int32, paramValue)

            If b_investment.LastIpDate.HasValue AndAlso b_investment.LastIpDate.Value <> DateTime.MinValue Then
                paramValue = b_investment.LastIpDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastIpDate"), DbType.DateTime, paramValue)

            If b_investment.AccuredInterest.HasValue Then
                paramValue = b_investment.AccuredInterest
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccuredInterest"), DbType.Decimal, paramValue)

            ' NoOfDays is bound as Decimal, not Int32, which matches the Decimal CType used for it
            ' in BuildList. Changing the type on only one side would break reading the value back.
            If b_investment.NoOfDays.HasValue Then
                paramValue = b_investment.NoOfDays
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("NoOfDays"), DbType.Decimal, paramValue)

            If b_investment.SattelmentAmount.HasValue Then
                paramValue = b_investment.SattelmentAmount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SattelmentAmount"), DbType.Decimal, paramValue)

            If b_investment.DescriptionType IsNot Nothing Then
                paramValue = b_investment.DescriptionType
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DescriptionType"), DbType.String, paramValue)

            If b_investment.TotDepcriciationAmt.HasValue Then
                paramValue = b_investment.TotDepcriciationAmt
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TotDepcriciationAmt"), DbType.Decimal, paramValue)

            If b_investment.Pan IsNot Nothing Then
                paramValue = b_investment.Pan
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Pan"), DbType.String, paramValue)

            If b_investment.TanNo IsNot Nothing Then
                paramValue = b_investment.TanNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TanNo"), DbType.String, paramValue)

            If b_investment.CustSGLNo IsNot Nothing Then
                paramValue = b_investment.CustSGLNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CustSGLNo"), DbType.String, paramValue)

            If b_investment.DematNo IsNot Nothing Then
                paramValue = b_investment.DematNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DematNo"), DbType.String, paramValue)

            If b_investment.BrokerAmt.HasValue Then
                paramValue = b_investment.BrokerAmt
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BrokerAmt"), DbType.Decimal, paramValue)

            If b_investment.Particulars IsNot Nothing Then
                paramValue = b_investment.Particulars
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Particulars"), DbType.String, paramValue)

            If b_investment.BrokerName IsNot Nothing Then
                paramValue = b_investment.BrokerName
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BrokerName"), DbType.String, paramValue)

            If b_investment.db_PermissionNo.HasValue Then
                paramValue = b_investment.db_PermissionNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_PermissionNo"), DbType.Int32, paramValue)

            ' The db_ date columns (deposit, maturity, interest received, permission) follow the
            ' same MinValue rule. A new date column should copy this two-part test rather than the
            ' plain HasValue one; otherwise MinValue would be sent to the server.
            If b_investment.db_DepositDate.HasValue AndAlso b_investment.db_DepositDate.Value <> DateTime.MinValue Then
                paramValue = b_investment.db_DepositDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositDate"), DbType.DateTime, paramValue)

            If b_investment.db_DepositAmt.HasValue Then
                paramValue = b_investment.db_DepositAmt
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositAmt"), DbType.Decimal, paramValue)

            If b_investment.db_CalculationType.HasValue Then
                paramValue = b_investment.db_CalculationType
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_CalculationType"), DbType.Int32, paramValue)

            If b_investment.db_IntByMethod.HasValue Then
                paramValue = b_investment.db_IntByMethod
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_IntByMethod"), DbType.Int32, paramValue)

            If b_investment.db_IntReceivableMode.HasValue Then
                paramValue = b_investment.db_IntReceivableMode
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_IntReceivableMode"), DbType.Int32, paramValue)

            If b_investment.db_MaturityDate.HasValue AndAlso b_investment.db_MaturityDate.Value <> DateTime.MinValue Then
                paramValue = b_investment.db_MaturityDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_MaturityDate"), DbType.DateTime, paramValue)

            If b_investment.db_MaturityAmount.HasValue Then
                paramValue = b_investment.db_MaturityAmount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_MaturityAmount"), DbType.Decimal, paramValue)

            If b_investment.db_IntReceivable.HasValue Then
                paramValue = b_investment.db_IntReceivable
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_IntReceivable"), DbType.Decimal, paramValue)

            If b_investment.db_IntReceivedOn.HasValue AndAlso b_investment.db_IntReceivedOn.Value <> DateTime.MinValue Then
                paramValue = b_investment.db_IntReceivedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_IntReceivedOn"), DbType.DateTime, paramValue)

            If b_investment.db_DepositFundGL IsNot Nothing Then
                paramValue = b_investment.db_DepositFundGL
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositFundGL"), DbType.String, paramValue)

            ' db_DepositFundAccountNo is bound as Int32, while db_DepositFundGL above is a string.
            ' Each DbType here matches the CType that BuildList applies to the same column when
            ' the row is read back.
            If b_investment.db_DepositFundAccountNo.HasValue Then
                paramValue = b_investment.db_DepositFundAccountNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositFundAccountNo"), DbType.Int32, paramValue)

            If b_investment.PeriodType.HasValue Then
                paramValue = b_investment.PeriodType
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PeriodType"), DbType.Int32, paramValue)

            If b_investment.Period.HasValue Then
                paramValue = b_investment.Period
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Period"), DbType.Int32, paramValue)

            If b_investment.eq_BankCode.HasValue Then
                paramValue = b_investment.eq_BankCode
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_BankCode"), DbType.Int32, paramValue)

            If b_investment.eq_BankName IsNot Nothing Then
                paramValue = b_investment.eq_BankName
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_BankName"), DbType.String, paramValue)

            If b_investment.eq_SecurityAmt.HasValue Then
                paramValue = b_investment.eq_SecurityAmt
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_SecurityAmt"), DbType.Decimal, paramValue)

            If b_investment.eq_ShareAmt.HasValue Then
                paramValue = b_investment.eq_ShareAmt
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_ShareAmt"), DbType.Decimal, paramValue)

            If b_investment.eq_InvestmentDate.HasValue AndAlso b_investment.eq_InvestmentDate.Value <> DateTime.MinValue Then
                paramValue = b_investment.eq_InvestmentDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_InvestmentDate"), DbType.DateTime, paramValue)

            If b_investment.eq_InvestmentAmt.HasValue Then
                paramValue = b_investment.eq_InvestmentAmt
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_InvestmentAmt"), DbType.Decimal, paramValue)

            If b_investment.eq_IntRate.HasValue Then
                paramValue = b_investment.eq_IntRate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_IntRate"), DbType.Decimal, paramValue)

            If b_investment.eq_IntCalType.HasValue Then
                paramValue = b_investment.eq_IntCalType
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_IntCalType"), DbType.Int32, paramValue)

            If b_investment.eq_Frequency.HasValue Then
                paramValue = b_investment.eq_Frequency
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_Frequency"), DbType.Int32, paramValue)

            If b_investment.eq_Divident.HasValue Then
                paramValue = b_investment.eq_Divident
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_Divident"), DbType.Decimal, paramValue)

            If b_investment.eq_MaturityAmt.HasValue Then
                paramValue = b_investment.eq_MaturityAmt
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("eq_MaturityAmt"), DbType.Decimal, paramValue)

            If b_investment.YrDepcriciationAmt.HasValue Then
                paramValue = b_investment.YrDepcriciationAmt
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("YrDepcriciationAmt"), DbType.Decimal, paramValue)

            If b_investment.db_PermissionDate.HasValue AndAlso b_investment.db_PermissionDate.Value <> DateTime.MinValue Then
                paramValue = b_investment.db_PermissionDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("db_PermissionDate"), DbType.DateTime, paramValue)

            ' IsRenewal is the last parameter, matching the last column in the list. A column
            ' added after it needs its placeholder before the closing parenthesis that ends the
            ' VALUES list, not after the scope_identity select.
            If b_investment.IsRenewal.HasValue Then
                paramValue = b_investment.IsRenewal
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsRenewal"), DbType.Boolean, paramValue)

            ' Without a transaction, the Database object runs the command on a connection of its
            ' own. With a transaction, the command runs within it, so the insert commits or rolls
            ' back with the caller's other work. ExecuteScalar returns the first column of the
            ' first row, here the scope_identity value, which is converted into the ByRef
            ' InvestmentId. If execution throws, InvestmentId keeps whatever it held before.
            Try
                If transaction Is Nothing Then
                    InvestmentId = db.ExecuteScalar(dbCommand)
                Else
                    InvestmentId = db.ExecuteScalar(dbCommand, transaction)
                End If
            Catch ex As Exception
                ' The caught exception is thrown again. The Finally block runs before it reaches
                ' the caller, and no error is swallowed or translated here.
                Throw ex

            Finally
                ' Cleanup happens only when no transaction was given. A transaction's connection
                ' must stay open until the caller commits or rolls back, so closing it here would
                ' break the rest of that unit of work. The Nothing and State checks make this a
                ' no-op when the command holds no open connection.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region


#Region "Update Method "

        ''' <summary>
        ''' Updates the row whose InvestmentId matches the entity, using the default connection and
        ''' no transaction. Only properties that hold a value are written. Returns the count
        ''' reported by ExecuteNonQuery, or 0 without executing when no property is set.
        ''' </summary>
        Public Shared Function Update(ByVal b_investment As Pelravia.Bank.Model.b_Investment) As Integer
            Return Update(b_investment, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates by key inside the caller's transaction. The connection stays open afterwards so
        ''' the caller can commit or roll back.
        ''' </summary>
        Public Shared Function Update(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal transaction As DbTransaction) As Integer
            Return Update(b_investment, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates by key inside a transaction, using a chosen connection string name. Nothing is
        ''' passed for criteria, so the WHERE clause uses the entity's InvestmentId.
        ''' </summary>
        Public Shared Function Update(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_investment, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates every row matching the raw SQL condition in criteria, for example "Accountid =
        ''' 7", with the entity's set properties. The entity's InvestmentId is ignored in this case,
        ''' so several rows can receive the same values.
        ''' </summary>
        Public Shared Function Update(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal criteria As String) As Integer
            Return Update(b_investment, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates by criteria against a named connection string, with no transaction.
        ''' </summary>
        Public Shared Function Update(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_investment, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates by criteria inside the caller's transaction on the default connection.
        ''' </summary>
        Public Shared Function Update(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_investment, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Does the work for every Update overload, in steps that must stay in step with each
        ''' other. First it builds "column = placeholder" pairs only for properties holding a value
        ''' (HasValue, or IsNot Nothing for strings). Then it adds a WHERE clause and the "update
        ''' b_Investment set " prefix. Finally, a second pass attaches one parameter for each of
        ''' those same columns. A property without a value leaves its column untouched, which is how
        ''' partial updates work. To store NULL, a caller sets a number or date to its MinValue,
        ''' which the parameter pass converts to DBNull.
        ''' </summary>
        Public Shared Function Update(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            ' While it is being built, the builder holds only the SET list. Whether it is still
            ' empty decides if a separator is needed before the next pair.
            Dim sqlCommand As New System.Text.StringBuilder
            ' The emptiness test makes the first pair start bare and every later pair start with
            ' ", ". For example, with only Accountid = 5 and CustomerName = "A" set, the list
            ' becomes "Accountid = @Accountid, CustomerName = @CustomerName" on a SQL Server
            ' database.
            If b_investment.Accountid.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Accountid = {0}", db.BuildParameterName("Accountid"))
            End If

            If b_investment.InvestmentTypeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InvestmentTypeId = {0}", db.BuildParameterName("InvestmentTypeId"))
            End If

            ' Strings are included whenever they are not Nothing, so an empty string is written as
            ' an empty string. Because Nothing means "leave unchanged", this method cannot set a
            ' string column back to NULL.
            If b_investment.ReceiptNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ReceiptNo = {0}", db.BuildParameterName("ReceiptNo"))
            End If

            If b_investment.NoOfShares.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("NoOfShares = {0}", db.BuildParameterName("NoOfShares"))
            End If

            ' Booleans are included whenever they hold a value and are later bound with no
            ' sentinel. A flag can therefore be set to True or False, but Update never clears it
            ' to NULL.
            If b_investment.IsSLR.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsSLR = {0}", db.BuildParameterName("IsSLR"))
            End If

            If b_investment.InvestTypeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InvestTypeId = {0}", db.BuildParameterName("InvestTypeId"))
            End If

            If b_investment.InvestSecurityCatId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InvestSecurityCatId = {0}", db.BuildParameterName("InvestSecurityCatId"))
            End If

            If b_investment.IsQuoted.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsQuoted = {0}", db.BuildParameterName("IsQuoted"))
            End If

            If b_investment.IsMatualFundOriented.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsMatualFundOriented = {0}", db.BuildParameterName("IsMatualFundOriented"))
            End If

            If b_investment.IsSale.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsSale = {0}", db.BuildParameterName("IsSale"))
            End If

            If b_investment.IsCapitalTier1.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsCapitalTier1 = {0}", db.BuildParameterName("IsCapitalTier1"))
            End If

            If b_investment.NoOfUnit.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("NoOfUnit = {0}", db.BuildParameterName("NoOfUnit"))
            End If

            If b_investment.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            ' Unlike Insert, the SET list includes a date even when it equals DateTime.MinValue.
            ' The parameter pass turns that value into NULL, so MinValue here explicitly clears
            ' the column rather than skipping it.
            If b_investment.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If b_investment.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If b_investment.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' eq_Status, like the other integer codes, can be cleared only through the
            ' Int32.MinValue marker handled in the parameter pass; Nothing leaves it unchanged.
            If b_investment.eq_Status.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_Status = {0}", db.BuildParameterName("eq_Status"))
            End If

            If b_investment.CustomerNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CustomerNo = {0}", db.BuildParameterName("CustomerNo"))
            End If

            If b_investment.CustomerName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CustomerName = {0}", db.BuildParameterName("CustomerName"))
            End If

            If b_investment.UnitValue.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("UnitValue = {0}", db.BuildParameterName("UnitValue"))
            End If

            If b_investment.ValueDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ValueDate = {0}", db.BuildParameterName("ValueDate"))
            End If

            If b_investment.DealDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DealDate = {0}", db.BuildParameterName("DealDate"))
            End If

            If b_investment.DealRate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DealRate = {0}", db.BuildParameterName("DealRate"))
            End If

            If b_investment.FaceValue.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FaceValue = {0}", db.BuildParameterName("FaceValue"))
            End If

            If b_investment.PrincipalAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PrincipalAmount = {0}", db.BuildParameterName("PrincipalAmount"))
            End If

            If b_investment.IntrestRate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IntrestRate = {0}", db.BuildParameterName("IntrestRate"))
            End If

            If b_investment.SecurityValue.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SecurityValue = {0}", db.BuildParameterName("SecurityValue"))
            End If

            If b_investment.RedemptionDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("RedemptionDate = {0}", db.BuildParameterName("RedemptionDate"))
            End If

            If b_investment.CouponFreq.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CouponFreq = {0}", db.BuildParameterName("CouponFreq"))
            End If

            If b_investment.LastIpDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastIpDate = {0}", db.BuildParameterName("LastIpDate"))
            End If

            If b_investment.AccuredInterest.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccuredInterest = {0}", db.BuildParameterName("AccuredInterest"))
            End If

            If b_investment.NoOfDays.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("NoOfDays = {0}", db.BuildParameterName("NoOfDays"))
            End If

            If b_investment.SattelmentAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SattelmentAmount = {0}", db.BuildParameterName("SattelmentAmount"))
            End If

            If b_investment.DescriptionType IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DescriptionType = {0}", db.BuildParameterName("DescriptionType"))
            End If

            If b_investment.TotDepcriciationAmt.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TotDepcriciationAmt = {0}", db.BuildParameterName("TotDepcriciationAmt"))
            End If

            If b_investment.Pan IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Pan = {0}", db.BuildParameterName("Pan"))
            End If

            If b_investment.TanNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TanNo = {0}", db.BuildParameterName("TanNo"))
            End If

            If b_investment.CustSGLNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CustSGLNo = {0}", db.BuildParameterName("CustSGLNo"))
            End If

            If b_investment.DematNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DematNo = {0}", db.BuildParameterName("DematNo"))
            End If

            If b_investment.BrokerAmt.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("BrokerAmt = {0}", db.BuildParameterName("BrokerAmt"))
            End If

            If b_investment.Particulars IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Particulars = {0}", db.BuildParameterName("Particulars"))
            End If

            If b_investment.BrokerName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("BrokerName = {0}", db.BuildParameterName("BrokerName"))
            End If

            If b_investment.db_PermissionNo.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_PermissionNo = {0}", db.BuildParameterName("db_PermissionNo"))
            End If

            If b_investment.db_DepositDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_DepositDate = {0}", db.BuildParameterName("db_DepositDate"))
            End If

            If b_investment.db_DepositAmt.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_DepositAmt = {0}", db.BuildParameterName("db_DepositAmt"))
            End If

            If b_investment.db_CalculationType.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_CalculationType = {0}", db.BuildParameterName("db_CalculationType"))
            End If

            If b_investment.db_IntByMethod.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_IntByMethod = {0}", db.BuildParameterName("db_IntByMethod"))
            End If

            If b_investment.db_IntReceivableMode.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_IntReceivableMode = {0}", db.BuildParameterName("db_IntReceivableMode"))
            End If

            If b_investment.db_MaturityDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_MaturityDate = {0}", db.BuildParameterName("db_MaturityDate"))
            End If

            If b_investment.db_MaturityAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_MaturityAmount = {0}", db.BuildParameterName("db_MaturityAmount"))
            End If

            If b_investment.db_IntReceivable.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_IntReceivable = {0}", db.BuildParameterName("db_IntReceivable"))
            End If

            If b_investment.db_IntReceivedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_IntReceivedOn = {0}", db.BuildParameterName("db_IntReceivedOn"))
            End If

            If b_investment.db_DepositFundGL IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_DepositFundGL = {0}", db.BuildParameterName("db_DepositFundGL"))
            End If

            If b_investment.db_DepositFundAccountNo.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_DepositFundAccountNo = {0}", db.BuildParameterName("db_DepositFundAccountNo"))
            End If

            If b_investment.PeriodType.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PeriodType = {0}", db.BuildParameterName("PeriodType"))
            End If

            If b_investment.Period.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Period = {0}", db.BuildParameterName("Period"))
            End If

            If b_investment.eq_BankCode.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_BankCode = {0}", db.BuildParameterName("eq_BankCode"))
            End If

            If b_investment.eq_BankName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_BankName = {0}", db.BuildParameterName("eq_BankName"))
            End If

            If b_investment.eq_SecurityAmt.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_SecurityAmt = {0}", db.BuildParameterName("eq_SecurityAmt"))
            End If

            If b_investment.eq_ShareAmt.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_ShareAmt = {0}", db.BuildParameterName("eq_ShareAmt"))
            End If

            If b_investment.eq_InvestmentDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_InvestmentDate = {0}", db.BuildParameterName("eq_InvestmentDate"))
            End If

            If b_investment.eq_InvestmentAmt.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_InvestmentAmt = {0}", db.BuildParameterName("eq_InvestmentAmt"))
            End If

            If b_investment.eq_IntRate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_IntRate = {0}", db.BuildParameterName("eq_IntRate"))
            End If

            If b_investment.eq_IntCalType.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_IntCalType = {0}", db.BuildParameterName("eq_IntCalType"))
            End If

            If b_investment.eq_Frequency.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_Frequency = {0}", db.BuildParameterName("eq_Frequency"))
            End If

            If b_investment.eq_Divident.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_Divident = {0}", db.BuildParameterName("eq_Divident"))
            End If

            If b_investment.eq_MaturityAmt.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("eq_MaturityAmt = {0}", db.BuildParameterName("eq_MaturityAmt"))
            End If

            If b_investment.YrDepcriciationAmt.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("YrDepcriciationAmt = {0}", db.BuildParameterName("YrDepcriciationAmt"))
            End If

            If b_investment.db_PermissionDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("db_PermissionDate = {0}", db.BuildParameterName("db_PermissionDate"))
            End If

            If b_investment.IsRenewal.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsRenewal = {0}", db.BuildParameterName("IsRenewal"))
            End If

            ' If no property held a value, the SET list is empty and the method returns 0 without
            ' building or running a command, since "update b_Investment set  where ..." would not
            ' be valid SQL. The Database object has already been created by this point.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is chosen by the entity's InvestmentId through a parameter
            ' added near the end. Otherwise criteria is appended verbatim after " where ", so it
            ' must be a complete SQL condition. Any values it compares against must be written
            ' into it, because no parameters are added for it.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  InvestmentId = {0}", db.BuildParameterName("InvestmentId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted at position 0 only now, after the emptiness checks, so those
            ' checks saw the SET list alone. Example of the final text: "update b_Investment set
            ' Accountid = @Accountid  where  InvestmentId = @InvestmentId".
            sqlCommand.Insert(0, "update b_Investment set ")

            ' The command text is final here. The parameters added below supply values only and do
            ' not change the text.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' In this parameter pass, each condition mirrors the SET-building condition for the
            ' same property, so every placeholder gets exactly one parameter. Int32.MinValue acts
            ' as a NULL marker: Accountid = Int32.MinValue writes NULL, Accountid = 5 writes 5,
            ' and Accountid = Nothing added no pair above and adds no parameter here. Changing a
            ' condition on only one side leaves a placeholder without a parameter, or a parameter
            ' without a placeholder.
            If b_investment.Accountid.HasValue Then
                If b_investment.Accountid.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Accountid"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Accountid"), DbType.Int32, b_investment.Accountid)
                End If
            End If

            If b_investment.InvestmentTypeId.HasValue Then
                If b_investment.InvestmentTypeId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InvestmentTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InvestmentTypeId"), DbType.Int32, b_investment.InvestmentTypeId)
                End If
            End If

            ' A non-Nothing string is bound directly. String columns have no NULL marker, matching
            ' the SET-building rule.
            If b_investment.ReceiptNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ReceiptNo"), DbType.String, b_investment.ReceiptNo)
            End If

            If b_investment.NoOfShares.HasValue Then
                If b_investment.NoOfShares.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoOfShares"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoOfShares"), DbType.Int32, b_investment.NoOfShares)
                End If
            End If

            ' Boolean parameters are bound as they are; there is no MinValue-style marker for
            ' them.
            If b_investment.IsSLR.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsSLR"), DbType.Boolean, b_investment.IsSLR)
            End If

            If b_investment.InvestTypeId.HasValue Then
                If b_investment.InvestTypeId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InvestTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InvestTypeId"), DbType.Int32, b_investment.InvestTypeId)
                End If
            End If

            If b_investment.InvestSecurityCatId.HasValue Then
                If b_investment.InvestSecurityCatId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InvestSecurityCatId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InvestSecurityCatId"), DbType.Int32, b_investment.InvestSecurityCatId)
                End If
            End If

            If b_investment.IsQuoted.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsQuoted"), DbType.Boolean, b_investment.IsQuoted)
            End If

            If b_investment.IsMatualFundOriented.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsMatualFundOriented"), DbType.Boolean, b_investment.IsMatualFundOriented)
            End If

            If b_investment.IsSale.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsSale"), DbType.Boolean, b_investment.IsSale)
            End If

            If b_investment.IsCapitalTier1.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsCapitalTier1"), DbType.Boolean, b_investment.IsCapitalTier1)
            End If

            If b_investment.NoOfUnit.HasValue Then
                If b_investment.NoOfUnit.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoOfUnit"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoOfUnit"), DbType.Int32, b_investment.NoOfUnit)
                End If
            End If

            If b_investment.CreatedBy.HasValue Then
                If b_investment.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_investment.CreatedBy)
                End If
            End If

            ' Dates use DateTime.MinValue as the NULL marker, which also keeps that value, below
            ' SQL Server's datetime range, from ever being sent.
            If b_investment.CreatedOn.HasValue Then
                If b_investment.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_investment.CreatedOn)
                End If
            End If

            If b_investment.LastModifiedBy.HasValue Then
                If b_investment.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_investment.LastModifiedBy)
                End If
            End If

            If b_investment.LastModifiedOn.HasValue Then
                If b_investment.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_investment.LastModifiedOn)
                End If
            End If

            If b_investment.eq_Status.HasValue Then
                If b_investment.eq_Status.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_Status"), DbType.Int32, b_investment.eq_Status)
                End If
            End If

            If b_investment.CustomerNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CustomerNo"), DbType.String, b_investment.CustomerNo)
            End If

            If b_investment.CustomerName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CustomerName"), DbType.String, b_investment.CustomerName)
            End If

            ' Decimal columns use Decimal.MinValue as their NULL marker in the same way. Any other
            ' value, including zero or a negative amount, is written as given.
            If b_investment.UnitValue.HasValue Then
                If b_investment.UnitValue.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("UnitValue"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("UnitValue"), DbType.Decimal, b_investment.UnitValue)
                End If
            End If

            If b_investment.ValueDate.HasValue Then
                If b_investment.ValueDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ValueDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ValueDate"), DbType.DateTime, b_investment.ValueDate)
                End If
            End If

            If b_investment.DealDate.HasValue Then
                If b_investment.DealDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DealDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DealDate"), DbType.DateTime, b_investment.DealDate)
                End If
            End If

            If b_investment.DealRate.HasValue Then
                If b_investment.DealRate.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DealRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DealRate"), DbType.Decimal, b_investment.DealRate)
                End If
            End If

            If b_investment.FaceValue.HasValue Then
                If b_investment.FaceValue.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FaceValue"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FaceValue"), DbType.Decimal, b_investment.FaceValue)
                End If
            End If

            If b_investment.PrincipalAmount.HasValue Then
                If b_investment.PrincipalAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, b_investment.PrincipalAmount)
                End If
            End If

            If b_investment.IntrestRate.HasValue Then
                If b_investment.IntrestRate.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntrestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntrestRate"), DbType.Decimal, b_investment.IntrestRate)
                End If
            End If

            If b_investment.SecurityValue.HasValue Then
                If b_investment.SecurityValue.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SecurityValue"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SecurityValue"), DbType.Decimal, b_investment.SecurityValue)
                End If
            End If

            If b_investment.RedemptionDate.HasValue Then
                If b_investment.RedemptionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RedemptionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RedemptionDate"), DbType.DateTime, b_investment.RedemptionDate)
                End If
            End If

            If b_investment.CouponFreq.HasValue Then
                If b_investment.CouponFreq.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CouponFreq"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CouponFreq"), DbType.Int32, b_investment.CouponFreq)
                End If
            End If

            If b_investment.LastIpDate.HasValue Then
                If b_investment.LastIpDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastIpDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastIpDate"), DbType.DateTime, b_investment.LastIpDate)
                End If
            End If

            If b_investment.AccuredInterest.HasValue Then
                If b_investment.AccuredInterest.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccuredInterest"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccuredInterest"), DbType.Decimal, b_investment.AccuredInterest)
                End If
            End If

            ' NoOfDays uses the Decimal marker, not the Int32 one, because it is bound and read as
            ' Decimal.
            If b_investment.NoOfDays.HasValue Then
                If b_investment.NoOfDays.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoOfDays"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoOfDays"), DbType.Decimal, b_investment.NoOfDays)
                End If
            End If

            If b_investment.SattelmentAmount.HasValue Then
                If b_investment.SattelmentAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SattelmentAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SattelmentAmount"), DbType.Decimal, b_investment.SattelmentAmount)
                End If
            End If

            If b_investment.DescriptionType IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DescriptionType"), DbType.String, b_investment.DescriptionType)
            End If

            If b_investment.TotDepcriciationAmt.HasValue Then
                If b_investment.TotDepcriciationAmt.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotDepcriciationAmt"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotDepcriciationAmt"), DbType.Decimal, b_investment.TotDepcriciationAmt)
                End If
            End If

            If b_investment.Pan IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Pan"), DbType.String, b_investment.Pan)
            End If

            If b_investment.TanNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TanNo"), DbType.String, b_investment.TanNo)
            End If

            If b_investment.CustSGLNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CustSGLNo"), DbType.String, b_investment.CustSGLNo)
            End If

            If b_investment.DematNo IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DematNo"), DbType.String, b_investment.DematNo)
            End If

            If b_investment.BrokerAmt.HasValue Then
                If b_investment.BrokerAmt.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BrokerAmt"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BrokerAmt"), DbType.Decimal, b_investment.BrokerAmt)
                End If
            End If

            If b_investment.Particulars IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Particulars"), DbType.String, b_investment.Particulars)
            End If

            If b_investment.BrokerName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BrokerName"), DbType.String, b_investment.BrokerName)
            End If

            If b_investment.db_PermissionNo.HasValue Then
                If b_investment.db_PermissionNo.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_PermissionNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_PermissionNo"), DbType.Int32, b_investment.db_PermissionNo)
                End If
            End If

            If b_investment.db_DepositDate.HasValue Then
                If b_investment.db_DepositDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositDate"), DbType.DateTime, b_investment.db_DepositDate)
                End If
            End If

            If b_investment.db_DepositAmt.HasValue Then
                If b_investment.db_DepositAmt.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositAmt"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositAmt"), DbType.Decimal, b_investment.db_DepositAmt)
                End If
            End If

            If b_investment.db_CalculationType.HasValue Then
                If b_investment.db_CalculationType.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_CalculationType"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_CalculationType"), DbType.Int32, b_investment.db_CalculationType)
                End If
            End If

            If b_investment.db_IntByMethod.HasValue Then
                If b_investment.db_IntByMethod.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_IntByMethod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_IntByMethod"), DbType.Int32, b_investment.db_IntByMethod)
                End If
            End If

            If b_investment.db_IntReceivableMode.HasValue Then
                If b_investment.db_IntReceivableMode.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_IntReceivableMode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_IntReceivableMode"), DbType.Int32, b_investment.db_IntReceivableMode)
                End If
            End If

            If b_investment.db_MaturityDate.HasValue Then
                If b_investment.db_MaturityDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_MaturityDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_MaturityDate"), DbType.DateTime, b_investment.db_MaturityDate)
                End If
            End If

            If b_investment.db_MaturityAmount.HasValue Then
                If b_investment.db_MaturityAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_MaturityAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_MaturityAmount"), DbType.Decimal, b_investment.db_MaturityAmount)
                End If
            End If

            If b_investment.db_IntReceivable.HasValue Then
                If b_investment.db_IntReceivable.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_IntReceivable"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_IntReceivable"), DbType.Decimal, b_investment.db_IntReceivable)
                End If
            End If

            If b_investment.db_IntReceivedOn.HasValue Then
                If b_investment.db_IntReceivedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_IntReceivedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_IntReceivedOn"), DbType.DateTime, b_investment.db_IntReceivedOn)
                End If
            End If

            If b_investment.db_DepositFundGL IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositFundGL"), DbType.String, b_investment.db_DepositFundGL)
            End If

            If b_investment.db_DepositFundAccountNo.HasValue Then
                If b_investment.db_DepositFundAccountNo.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositFundAccountNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_DepositFundAccountNo"), DbType.Int32, b_investment.db_DepositFundAccountNo)
                End If
            End If

            If b_investment.PeriodType.HasValue Then
                If b_investment.PeriodType.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PeriodType"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PeriodType"), DbType.Int32, b_investment.PeriodType)
                End If
            End If

            If b_investment.Period.HasValue Then
                If b_investment.Period.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Period"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Period"), DbType.Int32, b_investment.Period)
                End If
            End If

            If b_investment.eq_BankCode.HasValue Then
                If b_investment.eq_BankCode.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_BankCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_BankCode"), DbType.Int32, b_investment.eq_BankCode)
                End If
            End If

            If b_investment.eq_BankName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("eq_BankName"), DbType.String, b_investment.eq_BankName)
            End If

            If b_investment.eq_SecurityAmt.HasValue Then
                If b_investment.eq_SecurityAmt.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_SecurityAmt"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_SecurityAmt"), DbType.Decimal, b_investment.eq_SecurityAmt)
                End If
            End If

            If b_investment.eq_ShareAmt.HasValue Then
                If b_investment.eq_ShareAmt.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_ShareAmt"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_ShareAmt"), DbType.Decimal, b_investment.eq_ShareAmt)
                End If
            End If

            If b_investment.eq_InvestmentDate.HasValue Then
                If b_investment.eq_InvestmentDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_InvestmentDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_InvestmentDate"), DbType.DateTime, b_investment.eq_InvestmentDate)
                End If
            End If

            If b_investment.eq_InvestmentAmt.HasValue Then
                If b_investment.eq_InvestmentAmt.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_InvestmentAmt"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_InvestmentAmt"), DbType.Decimal, b_investment.eq_InvestmentAmt)
                End If
            End If

            If b_investment.eq_IntRate.HasValue Then
                If b_investment.eq_IntRate.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_IntRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_IntRate"), DbType.Decimal, b_investment.eq_IntRate)
                End If
            End If

            If b_investment.eq_IntCalType.HasValue Then
                If b_investment.eq_IntCalType.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_IntCalType"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_IntCalType"), DbType.Int32, b_investment.eq_IntCalType)
                End If
            End If

            If b_investment.eq_Frequency.HasValue Then
                If b_investment.eq_Frequency.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_Frequency"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_Frequency"), DbType.Int32, b_investment.eq_Frequency)
                End If
            End If

            If b_investment.eq_Divident.HasValue Then
                If b_investment.eq_Divident.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_Divident"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_Divident"), DbType.Decimal, b_investment.eq_Divident)
                End If
            End If

            If b_investment.eq_MaturityAmt.HasValue Then
                If b_investment.eq_MaturityAmt.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_MaturityAmt"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("eq_MaturityAmt"), DbType.Decimal, b_investment.eq_MaturityAmt)
                End If
            End If

            If b_investment.YrDepcriciationAmt.HasValue Then
                If b_investment.YrDepcriciationAmt.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("YrDepcriciationAmt"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("YrDepcriciationAmt"), DbType.Decimal, b_investment.YrDepcriciationAmt)
                End If
            End If

            If b_investment.db_PermissionDate.HasValue Then
                If b_investment.db_PermissionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_PermissionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("db_PermissionDate"), DbType.DateTime, b_investment.db_PermissionDate)
                End If
            End If

            ' IsRenewal is the last property parameter. Any column added to the SET-building chain
            ' needs a matching parameter in this pass under the same condition.
            If b_investment.IsRenewal.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsRenewal"), DbType.Boolean, b_investment.IsRenewal)
            End If

            ' The key parameter is bound only when criteria is empty, matching the WHERE choice
            ' above. With criteria, the text has no InvestmentId placeholder and the entity's key
            ' is not used.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InvestmentId"), DbType.Int32, b_investment.InvestmentId)
            End If

            ' ExecuteNonQuery's result becomes the method's return value, and it is 0 when no row
            ' matched. As in Insert, passing a transaction ties the update to the caller's
            ' connection and outcome.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                ' Errors are thrown again after the Finally cleanup runs, so a failed update
                ' reaches the caller as an exception rather than as a return value.
                Throw ex

            Finally
                ' The same ownership rule as Insert: only a connection this call obtained is
                ' closed, and a transaction's connection stays open for the caller.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Method "

        ''' <summary>
        ''' Deletes the row with the entity's InvestmentId on the default connection and returns
        ''' ExecuteNonQuery's count, which is 0 when the key is not found.
        ''' </summary>
        Public Shared Function Delete(ByVal b_investment As Pelravia.Bank.Model.b_Investment) As Integer
            Return Delete(b_investment, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes by key inside the caller's transaction, so it can be rolled back with the rest
        ''' of that work.
        ''' </summary>
        Public Shared Function Delete(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_investment, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes by key inside a transaction, using a chosen connection string name.
        ''' </summary>
        Public Shared Function Delete(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_investment, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes every row matching the raw SQL condition. The criteria-only overloads pass
        ''' Nothing as the entity, so criteria must not be empty: with an empty one, the full
        ''' overload would read InvestmentId from that Nothing entity.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes by criteria against a named connection string. The same non-empty criteria
        ''' requirement applies.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes by criteria inside the caller's transaction on the default connection. criteria
        ''' must be non-empty for the same reason.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Does the work for all Delete overloads. It builds "delete from b_Investment where ..."
        ''' with either a key parameter or the caller's raw condition, runs it with ExecuteNonQuery,
        ''' and returns the count. b_investment is read only when criteria is empty, which is why
        ''' the criteria overloads can pass Nothing for it.
        ''' </summary>
        Public Shared Function Delete(ByVal b_investment As Pelravia.Bank.Model.b_Investment, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New System.Text.StringBuilder
            ' No value is formatted here, so this AppendFormat acts as a plain Append. A WHERE
            ' part is always added next, so the text never lacks a WHERE clause.
            sqlCommand.AppendFormat("delete from b_Investment")

            ' Example with no criteria on a SQL Server database: "delete from b_Investment where
            ' InvestmentId =  @InvestmentId", bound below to the entity's key. With criteria
            ' "Accountid = 7", the text is "delete from b_Investment where Accountid = 7" and no
            ' parameter is added.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where InvestmentId =  {0}", db.BuildParameterName("InvestmentId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' This repeats the test above, so the parameter exists exactly when its placeholder
            ' does.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InvestmentId"), DbType.Int32, b_investment.InvestmentId)
            End If

            ' Without a transaction, the delete takes effect on its own when it runs. With one, it
            ' stands or falls with the caller's commit or rollback.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex

            Finally

                ' A connection is closed only when no transaction was passed, leaving a
                ' transaction's connection open for its owner.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods "

        ''' <summary>
        ''' Core query: runs "select * from b_Investment", adding " where " plus criteria when
        ''' criteria is not empty, and maps every returned row into a new entity through BuildList.
        ''' An empty or Nothing criteria returns all rows, and an empty result gives an empty list,
        ''' never Nothing. Because of select *, BuildList depends on the table's column names, so
        ''' renaming a column breaks reading even though no column is listed here.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_Investment)
            Dim sqlCommand As String = "select * from b_Investment"


            ' criteria is inserted as raw SQL text after " where ", with no parameters, so it must
            ' be a complete condition. For example, "Accountid = 7" gives "select * from
            ' b_Investment where Accountid = 7".
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If
            Dim db As Database = Nothing

            ' The connection name falls back to the default exactly as in Insert, Update and
            ' Delete.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Declared outside the Try so the Finally block can reach it, and set to Nothing so
            ' that block can tell whether ExecuteReader ever returned a reader.
            Dim dataReader As System.Data.IDataReader = Nothing
            Try
                ' ExecuteReader with CommandType.Text runs the string as it is. None of the
                ' Retrieve overloads take a transaction.
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
                ' BuildList reads the reader to its end before the list is returned, so closing
                ' the reader in Finally loses no data.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes the reader whether BuildList succeeded or threw. The IsClosed check skips
                ' a reader that is already closed.
                If Not (dataReader Is Nothing) Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function


        ''' <summary>
        ''' Returns every row of b_Investment from the default connection, or an empty list when the
        ''' table is empty.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_Investment)
            Return Retrieve(String.Empty, String.Empty)
        End Function


        ''' <summary>
        ''' Returns the rows matching the raw SQL condition in criteria from the default connection.
        ''' An empty criteria returns every row.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_Investment)
            Return Retrieve(criteria, String.Empty)
        End Function


        ''' <summary>
        ''' Looks a row up by key by turning the integer into a criteria string: investmentid 42
        ''' gives "InvestmentId = 42", so the query is "select * from b_Investment where
        ''' InvestmentId = 42". Returns Nothing when no row matches, and the first row BuildList
        ''' produced if more than one does.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal investmentid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_Investment
            Dim b_investmentList As List(Of Pelravia.Bank.Model.b_Investment) = Retrieve(String.Format("InvestmentId = {0}", investmentid), connectionStringName)
            ' An empty result maps to Nothing rather than an exception, so callers must test for
            ' Nothing before using the entity.
            If b_investmentList.Count = 0 Then
                Return Nothing
            End If
            Return b_investmentList(0)
        End Function

        ''' <summary>
        ''' Looks up by key on the default connection; returns Nothing when the key does not exist.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal investmentid As Integer) As Pelravia.Bank.Model.b_Investment
            Return RetrieveByKey(investmentid, String.Empty)
        End Function

        ''' <summary>
        ''' Turns each reader row into a new entity, in reader order. Every column is fetched by
        ''' name, so the reader must contain all 71 columns read below: InvestmentId plus the 70
        ''' that Insert writes. A missing name makes the indexer throw. A NULL column is skipped,
        ''' and a non-NULL value is converted with CType to the property's type.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.b_Investment)
            Dim b_investmentList As New List(Of Pelravia.Bank.Model.b_Investment)
            Dim b_investment As Pelravia.Bank.Model.b_Investment
            ' Read advances one row at a time and returns False after the last, so an empty result
            ' set yields an empty list.
            While dataReader.Read()
                ' A new entity is created per row. Reusing one instance would make every list
                ' element the same object, holding the last row's values.
                b_investment = New Pelravia.Bank.Model.b_Investment
                ' InvestmentId is read here although Insert never writes it: the database
                ' generates it, and Update and Delete use it by default.
                If Not IsDBNull(dataReader("InvestmentId")) Then
                    b_investment.InvestmentId = CType(dataReader("InvestmentId"), Int32)
                End If
                ' Each IsDBNull test must come before its CType, since converting DBNull.Value to
                ' Int32, Decimal, Boolean or DateTime raises an exception. A skipped column keeps
                ' whatever the new entity set it to.
                If Not IsDBNull(dataReader("Accountid")) Then
                    b_investment.Accountid = CType(dataReader("Accountid"), Int32)
                End If
                If Not IsDBNull(dataReader("InvestmentTypeId")) Then
                    b_investment.InvestmentTypeId = CType(dataReader("InvestmentTypeId"), Int32)
                End If
                ' A NULL text column is not assigned at all, rather than being turned into an
                ' empty string, so a NULL value and an empty one stay distinguishable after
                ' reading.
                If Not IsDBNull(dataReader("ReceiptNo")) Then
                    b_investment.ReceiptNo = CType(dataReader("ReceiptNo"), String)
                End If
                If Not IsDBNull(dataReader("NoOfShares")) Then
                    b_investment.NoOfShares = CType(dataReader("NoOfShares"), Int32)
                End If
                If Not IsDBNull(dataReader("IsSLR")) Then
                    b_investment.IsSLR = CType(dataReader("IsSLR"), Boolean)
                End If
                If Not IsDBNull(dataReader("InvestTypeId")) Then
                    b_investment.InvestTypeId = CType(dataReader("InvestTypeId"), Int32)
                End If
                If Not IsDBNull(dataReader("InvestSecurityCatId")) Then
                    b_investment.InvestSecurityCatId = CType(dataReader("InvestSecurityCatId"), Int32)
                End If
                If Not IsDBNull(dataReader("IsQuoted")) Then
                    b_investment.IsQuoted = CType(dataReader("IsQuoted"), Boolean)
                End If
                If Not IsDBNull(dataReader("IsMatualFundOriented")) Then
                    b_investment.IsMatualFundOriented = CType(dataReader("IsMatualFundOriented"), Boolean)
                End If
                If Not IsDBNull(dataReader("IsSale")) Then
                    b_investment.IsSale = CType(dataReader("IsSale"), Boolean)
                End If
                If Not IsDBNull(dataReader("IsCapitalTier1")) Then
                    b_investment.IsCapitalTier1 = CType(dataReader("IsCapitalTier1"), Boolean)
                End If
                If Not IsDBNull(dataReader("NoOfUnit")) Then
                    b_investment.NoOfUnit = CType(dataReader("NoOfUnit"), Int32)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_investment.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    b_investment.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    b_investment.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    b_investment.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("eq_Status")) Then
                    b_investment.eq_Status = CType(dataReader("eq_Status"), Int32)
                End If
                If Not IsDBNull(dataReader("CustomerNo")) Then
                    b_investment.CustomerNo = CType(dataReader("CustomerNo"), String)
                End If
                If Not IsDBNull(dataReader("CustomerName")) Then
                    b_investment.CustomerName = CType(dataReader("CustomerName"), String)
                End If
                If Not IsDBNull(dataReader("UnitValue")) Then
                    b_investment.UnitValue = CType(dataReader("UnitValue"), Decimal)
                End If
                If Not IsDBNull(dataReader("ValueDate")) Then
                    b_investment.ValueDate = CType(dataReader("ValueDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("DealDate")) Then
                    b_investment.DealDate = CType(dataReader("DealDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("DealRate")) Then
                    b_investment.DealRate = CType(dataReader("DealRate"), Decimal)
                End If
                If Not IsDBNull(dataReader("FaceValue")) Then
                    b_investment.FaceValue = CType(dataReader("FaceValue"), Decimal)
                End If
                If Not IsDBNull(dataReader("PrincipalAmount")) Then
                    b_investment.PrincipalAmount = CType(dataReader("PrincipalAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("IntrestRate")) Then
                    b_investment.IntrestRate = CType(dataReader("IntrestRate"), Decimal)
                End If
                If Not IsDBNull(dataReader("SecurityValue")) Then
                    b_investment.SecurityValue = CType(dataReader("SecurityValue"), Decimal)
                End If
                If Not IsDBNull(dataReader("RedemptionDate")) Then
                    b_investment.RedemptionDate = CType(dataReader("RedemptionDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("CouponFreq")) Then
                    b_investment.CouponFreq = CType(dataReader("CouponFreq"), Int32)
                End If
                If Not IsDBNull(dataReader("LastIpDate")) Then
                    b_investment.LastIpDate = CType(dataReader("LastIpDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("AccuredInterest")) Then
                    b_investment.AccuredInterest = CType(dataReader("AccuredInterest"), Decimal)
                End If
                If Not IsDBNull(dataReader("NoOfDays")) Then
                    b_investment.NoOfDays = CType(dataReader("NoOfDays"), Decimal)
                End If
                If Not IsDBNull(dataReader("SattelmentAmount")) Then
                    b_investment.SattelmentAmount = CType(dataReader("SattelmentAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("DescriptionType")) Then
                    b_investment.DescriptionType = CType(dataReader("DescriptionType"), String)
                End If
                If Not IsDBNull(dataReader("TotDepcriciationAmt")) Then
                    b_investment.TotDepcriciationAmt = CType(dataReader("TotDepcriciationAmt"), Decimal)
                End If
                If Not IsDBNull(dataReader("Pan")) Then
                    b_investment.Pan = CType(dataReader("Pan"), String)
                End If
                If Not IsDBNull(dataReader("TanNo")) Then
                    b_investment.TanNo = CType(dataReader("TanNo"), String)
                End If
                If Not IsDBNull(dataReader("CustSGLNo")) Then
                    b_investment.CustSGLNo = CType(dataReader("CustSGLNo"), String)
                End If
                If Not IsDBNull(dataReader("DematNo")) Then
                    b_investment.DematNo = CType(dataReader("DematNo"), String)
                End If
                If Not IsDBNull(dataReader("BrokerAmt")) Then
                    b_investment.BrokerAmt = CType(dataReader("BrokerAmt"), Decimal)
                End If
                If Not IsDBNull(dataReader("Particulars")) Then
                    b_investment.Particulars = CType(dataReader("Particulars"), String)
                End If
                If Not IsDBNull(dataReader("BrokerName")) Then
                    b_investment.BrokerName = CType(dataReader("BrokerName"), String)
                End If
                If Not IsDBNull(dataReader("db_PermissionNo")) Then
                    b_investment.db_PermissionNo = CType(dataReader("db_PermissionNo"), Int32)
                End If
                If Not IsDBNull(dataReader("db_DepositDate")) Then
                    b_investment.db_DepositDate = CType(dataReader("db_DepositDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("db_DepositAmt")) Then
                    b_investment.db_DepositAmt = CType(dataReader("db_DepositAmt"), Decimal)
                End If
                If Not IsDBNull(dataReader("db_CalculationType")) Then
                    b_investment.db_CalculationType = CType(dataReader("db_CalculationType"), Int32)
                End If
                If Not IsDBNull(dataReader("db_IntByMethod")) Then
                    b_investment.db_IntByMethod = CType(dataReader("db_IntByMethod"), Int32)
                End If
                If Not IsDBNull(dataReader("db_IntReceivableMode")) Then
                    b_investment.db_IntReceivableMode = CType(dataReader("db_IntReceivableMode"), Int32)
                End If
                If Not IsDBNull(dataReader("db_MaturityDate")) Then
                    b_investment.db_MaturityDate = CType(dataReader("db_MaturityDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("db_MaturityAmount")) Then
                    b_investment.db_MaturityAmount = CType(dataReader("db_MaturityAmount"), Decimal)
                End If
                If Not IsDBNull(dataReader("db_IntReceivable")) Then
                    b_investment.db_IntReceivable = CType(dataReader("db_IntReceivable"), Decimal)
                End If
                If Not IsDBNull(dataReader("db_IntReceivedOn")) Then
                    b_investment.db_IntReceivedOn = CType(dataReader("db_IntReceivedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("db_DepositFundGL")) Then
                    b_investment.db_DepositFundGL = CType(dataReader("db_DepositFundGL"), String)
                End If
                If Not IsDBNull(dataReader("db_DepositFundAccountNo")) Then
                    b_investment.db_DepositFundAccountNo = CType(dataReader("db_DepositFundAccountNo"), Int32)
                End If
                If Not IsDBNull(dataReader("PeriodType")) Then
                    b_investment.PeriodType = CType(dataReader("PeriodType"), Int32)
                End If
                If Not IsDBNull(dataReader("Period")) Then
                    b_investment.Period = CType(dataReader("Period"), Int32)
                End If
                If Not IsDBNull(dataReader("eq_BankCode")) Then
                    b_investment.eq_BankCode = CType(dataReader("eq_BankCode"), Int32)
                End If
                If Not IsDBNull(dataReader("eq_BankName")) Then
                    b_investment.eq_BankName = CType(dataReader("eq_BankName"), String)
                End If
                If Not IsDBNull(dataReader("eq_SecurityAmt")) Then
                    b_investment.eq_SecurityAmt = CType(dataReader("eq_SecurityAmt"), Decimal)
                End If
                If Not IsDBNull(dataReader("eq_ShareAmt")) Then
                    b_investment.eq_ShareAmt = CType(dataReader("eq_ShareAmt"), Decimal)
                End If
                If Not IsDBNull(dataReader("eq_InvestmentDate")) Then
                    b_investment.eq_InvestmentDate = CType(dataReader("eq_InvestmentDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("eq_InvestmentAmt")) Then
                    b_investment.eq_InvestmentAmt = CType(dataReader("eq_InvestmentAmt"), Decimal)
                End If
                If Not IsDBNull(dataReader("eq_IntRate")) Then
                    b_investment.eq_IntRate = CType(dataReader("eq_IntRate"), Decimal)
                End If
                If Not IsDBNull(dataReader("eq_IntCalType")) Then
                    b_investment.eq_IntCalType = CType(dataReader("eq_IntCalType"), Int32)
                End If
                If Not IsDBNull(dataReader("eq_Frequency")) Then
                    b_investment.eq_Frequency = CType(dataReader("eq_Frequency"), Int32)
                End If
                If Not IsDBNull(dataReader("eq_Divident")) Then
                    b_investment.eq_Divident = CType(dataReader("eq_Divident"), Decimal)
                End If
                If Not IsDBNull(dataReader("eq_MaturityAmt")) Then
                    b_investment.eq_MaturityAmt = CType(dataReader("eq_MaturityAmt"), Decimal)
                End If
                If Not IsDBNull(dataReader("YrDepcriciationAmt")) Then
                    b_investment.YrDepcriciationAmt = CType(dataReader("YrDepcriciationAmt"), Decimal)
                End If
                If Not IsDBNull(dataReader("db_PermissionDate")) Then
                    b_investment.db_PermissionDate = CType(dataReader("db_PermissionDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("IsRenewal")) Then
                    b_investment.IsRenewal = CType(dataReader("IsRenewal"), Boolean)
                End If
                ' The entity is added only after all its columns are copied. A conversion failure
                ' on any column stops the loop, and the exception leaves through Retrieve without
                ' returning a partial list.
                b_investmentList.Add(b_investment)
            End While
            Return b_investmentList
        End Function


        '''/ <summary>
        ''' This method uses a datatable to build a list
        ''' of Pelravia.Bank.Model.b_Investment objects.
        '''/ </summary>

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_Investment)
            ' An empty table returns Nothing, not an empty list, unlike Retrieve, so callers have
            ' to check for Nothing. A Nothing table fails at dt.Rows.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim b_investmentList As New List(Of Pelravia.Bank.Model.b_Investment)
            Dim b_investment As New Pelravia.Bank.Model.b_Investment
            ' The property list is read once from a throwaway instance and reused for every row.
            ' Each public property name must exist as a column in dt, because dr(prop.Name) throws
            ' ArgumentException for an unknown column.
            Dim props() As System.Reflection.PropertyInfo = b_investment.GetType().GetProperties()

            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                ' A fresh entity is created for each row, so list elements are independent
                ' objects.
                b_investment = New Pelravia.Bank.Model.b_Investment()
                For Each prop As System.Reflection.PropertyInfo In props
                    ' DBNull becomes Nothing, which leaves a Nullable property without a value and
                    ' a reference property as Nothing.
                    If dr(prop.Name) Is DBNull.Value Then
                        prop.SetValue(b_investment, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as it is, with no conversion, so each
                        ' column's type must be assignable to its property. An Int32 column fills
                        ' a Nullable(Of Int32) property, but a mismatched type makes SetValue
                        ' throw. A table produced by ToDataTable has matching column types.
                        prop.SetValue(b_investment, dr(prop.Name), Nothing)
                    End If
                Next
                b_investmentList.Add(b_investment)
            Next
            ' Clearing these locals has no effect on the returned list, which holds its own
            ' references to each entity.
            b_investment = Nothing
            props = Nothing
            Return b_investmentList
        End Function


        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first list element and one
        ''' row per entity, copying property values by reflection. An empty list returns Nothing
        ''' rather than an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_investmentList As List(Of Pelravia.Bank.Model.b_Investment)) As DataTable
            If b_investmentList.Count = 0 Then
                Return Nothing
            End If
            ' The properties come from the runtime type of element 0 and are reused for every
            ' element, so all elements are expected to share that type.
            Dim props() As System.Reflection.PropertyInfo = b_investmentList(0).GetType().GetProperties()
            Dim dt As New DataTable()
            For i As Integer = 0 To props.Length - 1
                Dim prop As System.Reflection.PropertyInfo = props(i)
                ' DataColumn cannot take a Nullable type, so for a generic property the type
                ' argument is recovered from the type's name. Example: Nullable(Of
                ' Int32).ToString() is "System.Nullable`1[System.Int32]". Cutting from the first
                ' "[" gives "[System.Int32]", and removing the brackets gives "System.Int32".
                ' Type.GetType, with throwOnError False and ignoreCase True, then resolves it to
                ' Int32.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic types such as String or Boolean are used directly as the column
                    ' type.
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If

            Next
            Dim b_investment As Pelravia.Bank.Model.b_Investment
            Dim dr As DataRow
            ' Rows are filled in list order, so row i of the table corresponds to element i of the
            ' list.
            For i As Integer = 0 To b_investmentList.Count - 1
                b_investment = b_investmentList(i)
                dr = dt.NewRow()
                For j As Integer = 0 To props.Length - 1
                    Dim prop As System.Reflection.PropertyInfo = props(j)
                    ' Nothing becomes DBNull.Value, since DataRow cells store missing values as
                    ' DBNull. GetValue returns Nothing for a Nullable property without a value, so
                    ' such a property becomes DBNull too.
                    If prop.GetValue(b_investment, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        ' GetValue is called a second time for the same property. A Nullable value
                        ' comes back boxed as its underlying type, which fits the column created
                        ' above.
                        dr(prop.Name) = prop.GetValue(b_investment, Nothing)
                    End If
                Next
                ' NewRow only creates a row with the table's schema; the row joins dt.Rows when it
                ' is added here.
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            props = Nothing
            ' The table is not attached to any DataSet and has no primary key, so it carries the
            ' data but not the database table's constraints.
            Return dt
        End Function

#End Region


    End Class

End Namespace
