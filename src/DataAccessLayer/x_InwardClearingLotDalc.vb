Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.VisualBasic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

    ''' <summary>
    ''' Bank Data Access class for Entity table.
    ''' </summary>
    Public Class x_InwardClearingLotDalc

        ''' <summary>
        ''' Inserts a record into the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Sub Insert(x_inwardclearinglot As x_InwardClearingLot)
            ' Maps x_InwardClearingLot objects to and from the x_InwardClearingLot table with
            ' hand-built, parameterised SQL run through the Enterprise Library Database class.
            ' Each group of overloads (Insert, Update, Delete, Retrieve, RetrieveByKey) only fills
            ' in defaults and forwards to one full method. In the full methods, an empty
            ' connection string name means the name from ConfigManager, and a Nothing transaction
            ' means the call runs on a connection the Database object opens itself. Inserts hand
            ' back the new identity through a ByRef argument, updates and deletes return the
            ' affected row count, and reads go through BuildList, which turns each reader row into
            ' a new object. ToListOfObjects and ToDataTable convert between DataTable rows and
            ' objects by matching public property names to column names through reflection.
            Dim InwardClearingLotId As Integer = 0
            Insert(x_inwardclearinglot, Nothing, String.Empty, InwardClearingLotId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Sub Insert(x_inwardclearinglot As x_InwardClearingLot, connectionStringName As String)
            ' The generated key lands in this local and is discarded; callers that need it use an
            ' overload taking a ByRef InwardClearingLotId.
            Dim InwardClearingLotId As Integer = 0
            Insert(x_inwardclearinglot, Nothing, connectionStringName, InwardClearingLotId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Sub Insert(x_inwardclearinglot As x_InwardClearingLot, ByRef InwardClearingLotId As Integer)
            ' String.Empty makes the full Insert fall back to the default connection name from
            ' ConfigManager, and the generated key is written back into the caller's variable.
            Insert(x_inwardclearinglot, Nothing, String.Empty, InwardClearingLotId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Sub Insert(x_inwardclearinglot As x_InwardClearingLot, connectionStringName As String, ByRef InwardClearingLotId As Integer)
            ' A named connection string picks a different configured database; the new key is
            ' still returned through the ByRef argument.
            Insert(x_inwardclearinglot, Nothing, connectionStringName, InwardClearingLotId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Sub Insert(x_inwardclearinglot As x_InwardClearingLot, transaction As DbTransaction, ByRef InwardClearingLotId As Integer)
            ' Runs inside the caller's transaction, so the full Insert leaves that transaction's
            ' connection open for the caller to commit or roll back.
            Insert(x_inwardclearinglot, transaction, String.Empty, InwardClearingLotId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Sub Insert(x_inwardclearinglot As x_InwardClearingLot, transaction As DbTransaction, connectionStringName As String)
            ' The transaction is passed through while the generated key goes into a local that is
            ' thrown away.
            Dim InwardClearingLotId As Integer = 0
            Insert(x_inwardclearinglot, transaction, connectionStringName, InwardClearingLotId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Sub Insert(x_inwardclearinglot As x_InwardClearingLot, transaction As DbTransaction)
            Dim InwardClearingLotId As Integer = 0
            Insert(x_inwardclearinglot, transaction, String.Empty, InwardClearingLotId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Sub Insert(x_inwardclearinglot As x_InwardClearingLot, transaction As DbTransaction, connectionStringName As String, ByRef InwardClearingLotId As Integer)
            ' Resolves the target database: a Nothing or empty name uses
            ' ConfigManager.ConnectionStringName, any other value is looked up as a named
            ' connection string in configuration.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            ' Every column except InwardClearingLotId is listed, so the key value comes from the
            ' database, and the placeholders appended below must follow this exact column order.
            sqlCommand.Append("insert into x_InwardClearingLot(")
            sqlCommand.Append("[LotNumber], [TransactionDate], [AccountHeadId], [AccountId], [BankListId], [BranchListId], [Remarks], [InstrumentTypeId], [InstrumentNumber], [InstrumentDate], [Amount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, for example LotNumber
            ' becomes @LotNumber on SQL Server; the same call is repeated when the value is
            ' attached so the names always match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("LotNumber"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BankListId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BranchListId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InstrumentTypeId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InstrumentNumber"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InstrumentDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Amount"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' Appending select scope_identity() turns the statement into a batch whose single
            ' result is the identity generated by this insert in the same scope, which
            ' ExecuteScalar reads below. Example: if the table's last generated key was 41, the
            ' scalar is 42 and InwardClearingLotId becomes 42.
            sqlCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' param is reused for every column; each block assigns it before AddInParameter, so no
            ' value carries over from one column to the next.
            Dim param As Object
            ' Unlike Update, the insert always writes every column: an unset nullable is stored as
            ' NULL instead of being left out of the statement.
            If x_inwardclearinglot.LotNumber.HasValue Then
                param = x_inwardclearinglot.LotNumber
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LotNumber"), DbType.Int32, param)

            ' A date equal to DateTime.MinValue is stored as NULL as well, so a
            ' default-initialised date is never written as a real date.
            If x_inwardclearinglot.TransactionDate.HasValue AndAlso x_inwardclearinglot.TransactionDate.Value <> DateTime.MinValue Then
                param = x_inwardclearinglot.TransactionDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, param)

            If x_inwardclearinglot.AccountHeadId.HasValue Then
                param = x_inwardclearinglot.AccountHeadId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, param)

            If x_inwardclearinglot.AccountId.HasValue Then
                param = x_inwardclearinglot.AccountId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, param)

            If x_inwardclearinglot.BankListId.HasValue Then
                param = x_inwardclearinglot.BankListId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, param)

            If x_inwardclearinglot.BranchListId.HasValue Then
                param = x_inwardclearinglot.BranchListId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, param)

            ' Strings have no HasValue, so Nothing is the only value mapped to NULL; an empty
            ' string is stored as an empty string.
            If x_inwardclearinglot.Remarks IsNot Nothing Then
                param = x_inwardclearinglot.Remarks
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, param)

            If x_inwardclearinglot.InstrumentTypeId.HasValue Then
                param = x_inwardclearinglot.InstrumentTypeId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, param)

            If x_inwardclearinglot.InstrumentNumber IsNot Nothing Then
                param = x_inwardclearinglot.InstrumentNumber
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentNumber"), DbType.String, param)

            ' InstrumentDate follows the same rule as TransactionDate: missing or
            ' DateTime.MinValue becomes NULL.
            If x_inwardclearinglot.InstrumentDate.HasValue AndAlso x_inwardclearinglot.InstrumentDate.Value <> DateTime.MinValue Then
                param = x_inwardclearinglot.InstrumentDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.DateTime, param)

            ' Here only a missing value becomes NULL; the Integer.MinValue and Decimal.MinValue
            ' markers that Update turns into NULL are written as ordinary numbers on insert.
            If x_inwardclearinglot.Amount.HasValue Then
                param = x_inwardclearinglot.Amount
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, param)

            If x_inwardclearinglot.CreatedBy.HasValue Then
                param = x_inwardclearinglot.CreatedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

            ' CreatedOn and LastModifiedOn follow the same MinValue-to-NULL rule as the other
            ' dates, so audit timestamps left at their default are stored as NULL.
            If x_inwardclearinglot.CreatedOn.HasValue AndAlso x_inwardclearinglot.CreatedOn.Value <> DateTime.MinValue Then
                param = x_inwardclearinglot.CreatedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

            If x_inwardclearinglot.LastModifiedBy.HasValue Then
                param = x_inwardclearinglot.LastModifiedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

            If x_inwardclearinglot.LastModifiedOn.HasValue AndAlso x_inwardclearinglot.LastModifiedOn.Value <> DateTime.MinValue Then
                param = x_inwardclearinglot.LastModifiedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

            ' With no transaction the Database object supplies its own connection; with one, the
            ' command runs on the transaction's connection so the insert commits or rolls back
            ' together with the caller's other work.
            Try
                If (transaction Is Nothing) Then
                    ' scope_identity yields a numeric value that arrives as a Decimal; CInt
                    ' converts it to Integer and would throw an OverflowException for a key beyond
                    ' Integer range.
                    InwardClearingLotId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    InwardClearingLotId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Only connections not owned by a caller's transaction are closed here; a
                ' transaction's connection must stay open until the caller commits or rolls back.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Updates a record in the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function Update(x_inwardclearinglot As x_InwardClearingLot) As Integer
            ' Nothing criteria makes the full Update target the single key match on the object's
            ' InwardClearingLotId.
            Dim rowsAffected As Integer = Update(x_inwardclearinglot, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function Update(x_inwardclearinglot As x_InwardClearingLot, transaction As DbTransaction) As Integer
            ' The update joins the caller's transaction and uses the default connection name.
            Dim rowsAffected As Integer = Update(x_inwardclearinglot, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function Update(x_inwardclearinglot As x_InwardClearingLot, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(x_inwardclearinglot, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function Update(x_inwardclearinglot As x_InwardClearingLot, criteria As String) As Integer
            ' A non-empty criteria replaces the key match entirely, so every row it selects
            ' receives the same values and the object's InwardClearingLotId is not used.
            Dim rowsAffected As Integer = Update(x_inwardclearinglot, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function Update(x_inwardclearinglot As x_InwardClearingLot, criteria As String, connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(x_inwardclearinglot, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function Update(x_inwardclearinglot As x_InwardClearingLot, criteria As String, transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Update(x_inwardclearinglot, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function Update(x_inwardclearinglot As x_InwardClearingLot, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Same connection resolution as Insert: empty name means the ConfigManager default.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            ' The SET list is built into an empty builder and the update prefix is inserted
            ' afterwards, because the separator checks below rely on the builder being empty until
            ' the first assignment.
            Dim sqlCommand As New StringBuilder()

            ' Only properties that hold a value appear in the SET list, so an unset property
            ' leaves its stored column unchanged. Example: with only LotNumber = 7 and Remarks =
            ' "x" set and no criteria, the final text on SQL Server is update x_InwardClearingLot
            ' set LotNumber = @LotNumber, Remarks = @Remarks  where  InwardClearingLotId =
            ' @InwardClearingLotId.
            If x_inwardclearinglot.LotNumber.HasValue Then
                ' A comma precedes every assignment except the first; the builder's current text
                ' decides which one is first, so these blocks can be reordered without breaking
                ' the separators.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LotNumber = {0}", db.BuildParameterName("LotNumber"))
            End If

            ' HasValue alone decides inclusion here; a DateTime.MinValue date is still included
            ' and later sent as NULL.
            If x_inwardclearinglot.TransactionDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If

            If x_inwardclearinglot.AccountHeadId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

            If x_inwardclearinglot.AccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If x_inwardclearinglot.BankListId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("BankListId = {0}", db.BuildParameterName("BankListId"))
            End If

            If x_inwardclearinglot.BranchListId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("BranchListId = {0}", db.BuildParameterName("BranchListId"))
            End If

            ' For strings Nothing means leave the column unchanged, so Remarks cannot be cleared
            ' to NULL through this method, while an empty string overwrites it with an empty
            ' string.
            If x_inwardclearinglot.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If x_inwardclearinglot.InstrumentTypeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("InstrumentTypeId = {0}", db.BuildParameterName("InstrumentTypeId"))
            End If

            If x_inwardclearinglot.InstrumentNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("InstrumentNumber = {0}", db.BuildParameterName("InstrumentNumber"))
            End If

            If x_inwardclearinglot.InstrumentDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("InstrumentDate = {0}", db.BuildParameterName("InstrumentDate"))
            End If

            If x_inwardclearinglot.Amount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
            End If

            If x_inwardclearinglot.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_inwardclearinglot.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_inwardclearinglot.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_inwardclearinglot.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' With no property set there is nothing to assign, so 0 is returned without touching
            ' the database; this check must come before the WHERE clause is appended, since
            ' afterwards the builder is never empty.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Without criteria the row is matched by primary key through a parameter; with
            ' criteria the text is appended exactly as given, so it must be valid SQL without the
            ' where keyword.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  InwardClearingLotId = {0}", db.BuildParameterName("InwardClearingLotId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' Prefixing only now keeps the emptiness checks above correct: "LotNumber = @LotNumber
            ' where ..." becomes "update x_InwardClearingLot set LotNumber = @LotNumber where
            ' ...".
            sqlCommand.Insert(0, "update x_InwardClearingLot set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are added under exactly the same conditions used for the SET list, so
            ' each placeholder has one matching parameter and none is extra; changing a condition
            ' in one place without the other breaks that pairing.
            If x_inwardclearinglot.LotNumber.HasValue Then
                ' Integer.MinValue is the marker for clearing a column: a LotNumber of -2147483648
                ' is sent as NULL, any other value is sent unchanged.
                If x_inwardclearinglot.LotNumber.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LotNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LotNumber"), DbType.Int32, x_inwardclearinglot.LotNumber)
                End If
            End If

            If x_inwardclearinglot.TransactionDate.HasValue Then
                ' DateTime.MinValue is the clearing marker for dates; DateTime.Compare returns 0
                ' only when the value equals it exactly.
                If DateTime.Compare(x_inwardclearinglot.TransactionDate.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_inwardclearinglot.TransactionDate)
                End If
            End If

            If x_inwardclearinglot.AccountHeadId.HasValue Then
                If x_inwardclearinglot.AccountHeadId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_inwardclearinglot.AccountHeadId)
                End If
            End If

            If x_inwardclearinglot.AccountId.HasValue Then
                If x_inwardclearinglot.AccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_inwardclearinglot.AccountId)
                End If
            End If

            If x_inwardclearinglot.BankListId.HasValue Then
                If x_inwardclearinglot.BankListId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, x_inwardclearinglot.BankListId)
                End If
            End If

            If x_inwardclearinglot.BranchListId.HasValue Then
                If x_inwardclearinglot.BranchListId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, x_inwardclearinglot.BranchListId)
                End If
            End If

            ' Strings have no clearing marker, so a Remarks that is not Nothing is always sent as
            ' the given text.
            If x_inwardclearinglot.Remarks IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_inwardclearinglot.Remarks)
            End If

            If x_inwardclearinglot.InstrumentTypeId.HasValue Then
                If x_inwardclearinglot.InstrumentTypeId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, x_inwardclearinglot.InstrumentTypeId)
                End If
            End If

            If x_inwardclearinglot.InstrumentNumber IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentNumber"), DbType.String, x_inwardclearinglot.InstrumentNumber)
            End If

            If x_inwardclearinglot.InstrumentDate.HasValue Then
                If DateTime.Compare(x_inwardclearinglot.InstrumentDate.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.DateTime, x_inwardclearinglot.InstrumentDate)
                End If
            End If

            If x_inwardclearinglot.Amount.HasValue Then
                ' Decimal.MinValue is the clearing marker for Amount; Decimal.Compare returns 0
                ' only on an exact match.
                If Decimal.Compare(x_inwardclearinglot.Amount.Value, Decimal.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, x_inwardclearinglot.Amount)
                End If
            End If

            If x_inwardclearinglot.CreatedBy.HasValue Then
                If x_inwardclearinglot.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_inwardclearinglot.CreatedBy)
                End If
            End If

            ' The audit columns are updated only when the caller sets them; a CreatedOn left unset
            ' keeps its stored value.
            If x_inwardclearinglot.CreatedOn.HasValue Then
                If DateTime.Compare(x_inwardclearinglot.CreatedOn.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_inwardclearinglot.CreatedOn)
                End If
            End If

            If x_inwardclearinglot.LastModifiedBy.HasValue Then
                If x_inwardclearinglot.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_inwardclearinglot.LastModifiedBy)
                End If
            End If

            If x_inwardclearinglot.LastModifiedOn.HasValue Then
                If DateTime.Compare(x_inwardclearinglot.LastModifiedOn.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_inwardclearinglot.LastModifiedOn)
                End If
            End If

            ' The key parameter is added only when the WHERE clause above references it; criteria
            ' text carries no such placeholder.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InwardClearingLotId"), DbType.Int32, x_inwardclearinglot.InwardClearingLotId)
            End If

            ' rowsAffected is 0 when no row matched the key or criteria, which callers can use to
            ' detect a missing record.
            Dim rowsAffected As Integer
            Try
                ' Same transaction and connection handling as Insert: a caller's transaction keeps
                ' its connection open, otherwise the finally block closes any connection still
                ' open on the command.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the x_InwardClearingLot table by its primary key.
        ''' </summary>
        Public Shared Function Delete(x_inwardclearinglot As x_InwardClearingLot) As Integer
            ' Empty criteria selects the key-based WHERE clause, so this deletes the row matching
            ' the object's InwardClearingLotId.
            Dim rowsAffected As Integer = Delete(x_inwardclearinglot, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the x_InwardClearingLot table by its primary key.
        ''' </summary>
        Public Shared Function Delete(x_inwardclearinglot As x_InwardClearingLot, transaction As DbTransaction) As Integer
            ' The delete joins the caller's transaction, which decides whether it is kept.
            Dim rowsAffected As Integer = Delete(x_inwardclearinglot, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the x_InwardClearingLot table by its primary key.
        ''' </summary>
        Public Shared Function Delete(x_inwardclearinglot As x_InwardClearingLot, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Delete(x_inwardclearinglot, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the x_InwardClearingLot table.
        ''' </summary>
        ''' <param name="criteria">A valid SQL limiting criteria, without the where keyword, to be used in deleting x_InwardClearingLot records.</param>
        Public Shared Function Delete(criteria As String) As Integer
            ' No object is passed here, so criteria must be non-empty: with an empty one the full
            ' Delete reads the key from Nothing and throws a NullReferenceException.
            Dim rowsAffected As Integer = Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the x_InwardClearingLot table.
        ''' </summary>
        ''' <param name="criteria">A valid SQL limiting criteria, without the where keyword, to be used in deleting x_InwardClearingLot records.</param>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            ' Same requirement for a non-empty criteria; the connection name picks the configured
            ' database.
            Dim rowsAffected As Integer = Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the x_InwardClearingLot table.
        ''' </summary>
        ''' <param name="criteria">A valid SQL limiting criteria, without the where keyword, to be used in deleting x_InwardClearingLot records.</param>
        ''' <param name="transaction">An DbTransaction object.</param>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the x_InwardClearingLot table.
        ''' </summary>
        ''' <param name="x_inwardclearinglot">The x_InwardClearingLot record whose key is used when no criteria is given.</param>
        ''' <param name="criteria">A valid SQL limiting criteria, without the where keyword, to be used in deleting x_InwardClearingLot records.</param>
        ''' <param name="transaction">An DbTransaction object.</param>
        Public Shared Function Delete(x_inwardclearinglot As x_InwardClearingLot, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            ' Both branches below add a WHERE clause, so the statement always has one, either on
            ' the key or on the caller's criteria.
            sqlCommand.AppendFormat("delete from x_InwardClearingLot")

            ' Example: for an object with key 42 and no criteria the text is delete from
            ' x_InwardClearingLot where InwardClearingLotId =  @InwardClearingLotId with the
            ' parameter set to 42; with criteria LotNumber = 3 it is delete from
            ' x_InwardClearingLot where LotNumber = 3 and no parameter is added.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where InwardClearingLotId =  {0}", db.BuildParameterName("InwardClearingLotId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                ' The object must be non-Nothing on this path because its key supplies the
                ' parameter value.
                db.AddInParameter(dbCommand, db.BuildParameterName("InwardClearingLotId"), DbType.Int32, x_inwardclearinglot.InwardClearingLotId)
            End If

            Dim rowsAffected As Integer
            Try
                ' With a caller's transaction the delete can still be rolled back; otherwise it
                ' runs on the Database object's own connection.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            ' The count of deleted rows is returned; 0 means nothing matched.
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Retrieves records from the x_InwardClearingLot table.
        ''' </summary>
        ''' <param name="criteria">A valid SQL limiting criteria, without the where keyword, to be used in selecting x_InwardClearingLot records.</param>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_InwardClearingLot)
            ' Selects all columns so BuildList can read each by name; an empty criteria returns
            ' the whole table.
            Dim sqlCommand As String = "select * from x_InwardClearingLot"
            If Not String.IsNullOrEmpty(criteria) Then
                ' The criteria is concatenated into the SQL text as written and no parameters are
                ' used, so any values it compares against must already be formatted as SQL
                ' literals.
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
                ' The reader is opened on a connection supplied by the Database object, and
                ' closing it in the finally block releases that connection.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

                ' The Return expression is evaluated before the finally block runs, so BuildList
                ' reads the whole result set while the reader is still open; the list holds plain
                ' objects that stay usable after the reader is closed.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is still Nothing if ExecuteReader threw, hence the check before
                ' closing.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves all records from the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_InwardClearingLot)
            ' Empty strings mean no WHERE clause and the default connection, so this returns every
            ' row in the table.
            Dim x_inwardclearinglotList As List(Of x_InwardClearingLot) = Retrieve(String.Empty, String.Empty)
            Return x_inwardclearinglotList
        End Function

        ''' <summary>
        ''' Retrieves records from the x_InwardClearingLot table.
        ''' </summary>
        ''' <param name="criteria">A valid SQL limiting criteria, without the where keyword, to be used in selecting x_InwardClearingLot records.</param>
        Public Shared Function Retrieve(criteria As String) As List(Of x_InwardClearingLot)
            Dim x_inwardclearinglotList As List(Of x_InwardClearingLot) = Retrieve(criteria, String.Empty)
            Return x_inwardclearinglotList
        End Function

        ''' <summary>
        ''' Retrieves a single record from the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function RetrieveByKey(inwardclearinglotid As Integer, connectionStringName As String) As x_InwardClearingLot
            ' The key is formatted into the criteria text, for example 42 gives
            ' InwardClearingLotId = 42; formatting an Integer yields only digits and an optional
            ' minus sign.
            Dim x_inwardclearinglotList As List(Of x_InwardClearingLot) = Retrieve(String.Format("InwardClearingLotId = {0}", inwardclearinglotid), connectionStringName)
            ' Nothing signals that no row has this key; when rows are found, only the first one in
            ' reader order is returned.
            If x_inwardclearinglotList.Count = 0 Then
                Return Nothing
            End If
            Return x_inwardclearinglotList(0)
        End Function

        ''' <summary>
        ''' Retrieves a single record from the x_InwardClearingLot table.
        ''' </summary>
        Public Shared Function RetrieveByKey(inwardclearinglotid As Integer) As x_InwardClearingLot
            ' String.Empty selects the default connection name from ConfigManager.
            Dim x_inwardclearinglot As x_InwardClearingLot = RetrieveByKey(inwardclearinglotid, String.Empty)
            Return x_inwardclearinglot
        End Function

        ''' <summary>
        ''' Builds a list of x_InwardClearingLot records from the given DataReader object.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_InwardClearingLot)
            ' Each Read advances to the next row, and a new object is created per row, so list
            ' entries never share state; an empty result gives an empty list, not Nothing.
            Dim x_inwardclearinglotList As New List(Of x_InwardClearingLot)()
            While dataReader.Read()
                Dim x_inwardclearinglot As New x_InwardClearingLot()

                ' Columns are looked up by name, so the query must return every column read here
                ' or the reader's indexer throws; a NULL column leaves the matching property as
                ' the new object initialised it.
                If Not IsDBNull(dataReader("InwardClearingLotId")) Then
                    ' CInt, CDate, CStr and CDec convert the boxed column value; a stored value
                    ' that cannot be converted raises an InvalidCastException and aborts the whole
                    ' read.
                    x_inwardclearinglot.InwardClearingLotId = CInt(dataReader("InwardClearingLotId"))
                End If
                If Not IsDBNull(dataReader("LotNumber")) Then
                    x_inwardclearinglot.LotNumber = CInt(dataReader("LotNumber"))
                End If
                If Not IsDBNull(dataReader("TransactionDate")) Then
                    x_inwardclearinglot.TransactionDate = CDate(dataReader("TransactionDate"))
                End If
                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    x_inwardclearinglot.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    x_inwardclearinglot.AccountId = CInt(dataReader("AccountId"))
                End If
                If Not IsDBNull(dataReader("BankListId")) Then
                    x_inwardclearinglot.BankListId = CInt(dataReader("BankListId"))
                End If
                If Not IsDBNull(dataReader("BranchListId")) Then
                    x_inwardclearinglot.BranchListId = CInt(dataReader("BranchListId"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    x_inwardclearinglot.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("InstrumentTypeId")) Then
                    x_inwardclearinglot.InstrumentTypeId = CInt(dataReader("InstrumentTypeId"))
                End If
                If Not IsDBNull(dataReader("InstrumentNumber")) Then
                    x_inwardclearinglot.InstrumentNumber = CStr(dataReader("InstrumentNumber"))
                End If
                If Not IsDBNull(dataReader("InstrumentDate")) Then
                    x_inwardclearinglot.InstrumentDate = CDate(dataReader("InstrumentDate"))
                End If
                If Not IsDBNull(dataReader("Amount")) Then
                    x_inwardclearinglot.Amount = CDec(dataReader("Amount"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_inwardclearinglot.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_inwardclearinglot.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_inwardclearinglot.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_inwardclearinglot.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                ' Rows are added in the order the reader returns them, which has no ORDER BY in
                ' Retrieve.
                x_inwardclearinglotList.Add(x_inwardclearinglot)
            End While

            Return x_inwardclearinglotList
        End Function

        ''' <summary>
        ''' Converts DataTable object to List(Of x_InwardClearingLot) collection
        ''' </summary>
        ''' <param name="dt">DataTable object</param>
        ''' <returns>List of x_InwardClearingLot objects</returns>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_InwardClearingLot)

            ' An empty table yields Nothing rather than an empty list, so callers must check for
            ' Nothing before iterating.
            If dt.Rows.Count = 0 Then
                Return Nothing

            End If

            Dim x_inwardclearinglotList As New List(Of x_InwardClearingLot)()

            ' This instance only supplies the runtime type for GetProperties; a fresh object
            ' replaces it for every row.
            Dim x_inwardclearinglot As New x_InwardClearingLot()
            ' GetProperties returns the public properties, and every one of them needs a column of
            ' the same name in dt, otherwise the row indexer throws an ArgumentException.
            Dim properties As PropertyInfo() = x_inwardclearinglot.[GetType]().GetProperties()
            Dim row As DataRow
            Dim i As Integer = 0
            While i < dt.Rows.Count
                row = dt.Rows(i)
                x_inwardclearinglot = New x_InwardClearingLot()

                For Each pInfo As PropertyInfo In properties
                    ' A NULL column sets the property to Nothing; any other value is assigned as
                    ' stored, so a column whose type differs from the property type makes SetValue
                    ' throw.
                    If row(pInfo.Name) Is DBNull.Value Then
                        pInfo.SetValue(x_inwardclearinglot, Nothing, Nothing)
                    Else
                        pInfo.SetValue(x_inwardclearinglot, row(pInfo.Name), Nothing)
                    End If
                Next

                ' Rows are copied in table order, giving one object per DataRow.
                x_inwardclearinglotList.Add(x_inwardclearinglot)
                i += 1
            End While

            x_inwardclearinglot = Nothing

            properties = Nothing
            Return x_inwardclearinglotList
        End Function


        ''' <summary>
        ''' Converts List of x_InwardClearingLot objects to DataTable object
        ''' </summary>
        ''' <param name="x_inwardclearinglotList">List of x_InwardClearingLot objects</param>
        ''' <returns>DataTable object</returns>
        Public Shared Function ToDataTable(x_inwardclearinglotList As List(Of x_InwardClearingLot)) As DataTable

            ' An empty list yields Nothing rather than an empty table.
            If x_inwardclearinglotList.Count = 0 Then
                Return Nothing

            End If

            ' The columns come from the runtime type of the first element, so every element is
            ' expected to share that type.
            Dim properties As PropertyInfo() = x_inwardclearinglotList(0).[GetType]().GetProperties()
            Dim table As New DataTable()
            Dim i As Integer = 0
            While i < properties.Length
                Dim pInfo As PropertyInfo = properties(i)

                ' DataColumn does not accept Nullable(Of T) as a data type, so for generic
                ' property types the type argument is taken from the type name: Nullable(Of Int32)
                ' prints as System.Nullable`1[System.Int32], the substring from the first [ is
                ' [System.Int32], removing the brackets leaves System.Int32, and Type.GetType
                ' resolves it with throwOnError False and ignoreCase True.
                If pInfo.PropertyType.IsGenericType Then
                    table.Columns.Add(New DataColumn(pInfo.Name, Type.[GetType](pInfo.PropertyType.ToString().Substring(pInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types such as String are used as the column type
                    ' directly.
                    table.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
                End If
                i += 1
            End While

            Dim row As DataRow
            Dim x_inwardclearinglot As x_InwardClearingLot
            Dim j As Integer = 0
            While j < x_inwardclearinglotList.Count
                x_inwardclearinglot = x_inwardclearinglotList(j)

                ' NewRow gives a row with the table's columns; it is filled before being added so
                ' each value lands in its named column.
                row = table.NewRow()
                For Each pInfo As PropertyInfo In properties
                    ' Nothing becomes DBNull.Value, the DataTable's null marker; any other value
                    ' is copied into the column of the same name, with GetValue called a second
                    ' time to fetch it.
                    If pInfo.GetValue(x_inwardclearinglot, Nothing) Is Nothing Then
                        row(pInfo.Name) = DBNull.Value
                    Else
                        row(pInfo.Name) = pInfo.GetValue(x_inwardclearinglot, Nothing)
                    End If
                Next

                table.Rows.Add(row)
                j += 1
            End While

            row = Nothing

            properties = Nothing
            Return table
        End Function
    End Class
End Namespace
