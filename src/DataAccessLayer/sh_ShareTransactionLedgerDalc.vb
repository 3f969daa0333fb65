#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Maps rows of the sh_ShareTransactionLedger table to and from sh_ShareTransactionLedger
    ''' objects through Enterprise Library Database objects, with Shared methods to insert, update,
    ''' delete and read rows and to convert between entity lists and DataTables. Each write
    ''' operation has several thin overloads that fill in defaults and forward to one full method;
    ''' that method picks the database from an explicit connection string name or from
    ''' ConfigManager.ConnectionStringName. Each full method builds parameterised SQL text, adds one
    ''' parameter per placeholder and runs the command either on its own connection, which it closes
    ''' in Finally, or inside a DbTransaction supplied by the caller. Reads go through Retrieve,
    ''' which streams a data reader into BuildList; ToListOfObjects and ToDataTable instead copy
    ''' values by reflection, matching property names to column names.
    ''' </summary>
    Public Class sh_ShareTransactionLedgerDalc

#Region " Insert Method "

        ''' <summary>
        ''' Shortest overload: uses the configured default connection and no transaction, and passes
        ''' a literal 0 as the ByRef identity, so the generated ShareTransactionId is dropped and
        ''' the caller cannot see it.
        ''' </summary>
        Public Shared Sub Insert(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger)
            Insert(sh_sharetransactionledger, Nothing, String.Empty, 0)
        End Sub

        Public Shared Sub Insert(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal connectionStringName As String)
            Insert(sh_sharetransactionledger, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' The ByRef ShareTransactionId is handed straight on to the full overload, so after the
        ''' call the caller's variable holds the identity value that the insert generated.
        ''' </summary>
        Public Shared Sub Insert(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByRef ShareTransactionId As Integer)
            Insert(sh_sharetransactionledger, Nothing, String.Empty, ShareTransactionId)
        End Sub

        Public Shared Sub Insert(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal connectionStringName As String, ByRef ShareTransactionId As Integer)
            Insert(sh_sharetransactionledger, Nothing, connectionStringName, ShareTransactionId)
        End Sub

        ''' <summary>
        ''' With a transaction and an empty connection string name, the Database object still comes
        ''' from the configured default name, but the command runs on the transaction's own
        ''' connection and stays inside the caller's unit of work.
        ''' </summary>
        Public Shared Sub Insert(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal transaction As DbTransaction, ByRef ShareTransactionId As Integer)
            Insert(sh_sharetransactionledger, transaction, String.Empty, ShareTransactionId)
        End Sub

        Public Shared Sub Insert(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(sh_sharetransactionledger, transaction, connectionStringName, 0)
        End Sub

        Public Shared Sub Insert(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal transaction As DbTransaction)
            Insert(sh_sharetransactionledger, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Full insert: builds an INSERT for all sixteen data columns, binds each property,
        ''' treating Nothing (and, for dates, DateTime.MinValue) as NULL, runs the batch with
        ''' ExecuteScalar and writes the new identity into ShareTransactionId. The key column is not
        ''' inserted, so the database must generate it.
        ''' </summary>
        Public Shared Sub Insert(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ShareTransactionId As Integer)
            Dim db As Database

            ' The same rule appears in every full method here: a Nothing or empty name falls back
            ' to ConfigManager.ConnectionStringName, and any other name is passed to
            ' DatabaseFactory as given.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim resultValue As Object

            Dim sql As New StringBuilder()
            sql.Append("insert into sh_ShareTransactionLedger(")

            ' The column order here must match the order of the placeholders appended below,
            ' because values bind by position in the VALUES list; adding a column means adding it
            ' here, as a placeholder and as a parameter.
            sql.Append("[MemberId], [TransactionDate], [CertificateNo], [CertificateDate], [DistFromNo], [DistUptoNo], [TotalShare], [Balance], [TrType], [Mode], [ResolNo], [ResolDate], [UserId], [EnteredBy], [Passedby], [TransactionFlag]")

            sql.Append(") values( ")

            ' BuildParameterName adds the provider's prefix, for example "@MemberId" on a SQL
            ' Server database, so the placeholder text and the parameter name added later are the
            ' same string.
            sql.AppendFormat("{0}", db.BuildParameterName("MemberId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CertificateNo"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CertificateDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("DistFromNo"))
            sql.AppendFormat(", {0}", db.BuildParameterName("DistUptoNo"))
            sql.AppendFormat(", {0}", db.BuildParameterName("TotalShare"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Balance"))
            sql.AppendFormat(", {0}", db.BuildParameterName("TrType"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Mode"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ResolNo"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ResolDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("UserId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Passedby"))
            sql.AppendFormat(", {0}", db.BuildParameterName("TransactionFlag"))

            sql.Append(")")
            ' scope_identity is sent in the same batch as the insert so that ExecuteScalar returns
            ' the identity generated by this very INSERT; run as a separate command it would not
            ' be in the insert's scope.
            sql.Append(" select scope_identity()")


            cmd = db.GetSqlStringCommand(sql.ToString())

            ' In Insert, numeric fields become NULL only when they are Nothing; unlike Update they
            ' are not compared with Integer.MinValue, so an Integer.MinValue here is stored as
            ' that number.
            If sh_sharetransactionledger.MemberId IsNot Nothing Then
                resultValue = sh_sharetransactionledger.MemberId
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MemberId"), DbType.Int32, resultValue)
            ' Dates become NULL either when Nothing or when equal to DateTime.MinValue; for
            ' example a TransactionDate of 01/01/0001 is written as NULL, while any other date is
            ' written as given.
            If sh_sharetransactionledger.TransactionDate IsNot Nothing AndAlso sh_sharetransactionledger.TransactionDate.Value <> DateTime.MinValue Then
                resultValue = sh_sharetransactionledger.TransactionDate
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, resultValue)
            If sh_sharetransactionledger.CertificateNo IsNot Nothing Then
                resultValue = sh_sharetransactionledger.CertificateNo
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CertificateNo"), DbType.Int32, resultValue)
            If sh_sharetransactionledger.CertificateDate IsNot Nothing AndAlso sh_sharetransactionledger.CertificateDate.Value <> DateTime.MinValue Then
                resultValue = sh_sharetransactionledger.CertificateDate
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CertificateDate"), DbType.DateTime, resultValue)
            If sh_sharetransactionledger.DistFromNo IsNot Nothing Then
                resultValue = sh_sharetransactionledger.DistFromNo
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DistFromNo"), DbType.Int32, resultValue)
            If sh_sharetransactionledger.DistUptoNo IsNot Nothing Then
                resultValue = sh_sharetransactionledger.DistUptoNo
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DistUptoNo"), DbType.Int32, resultValue)
            If sh_sharetransactionledger.TotalShare IsNot Nothing Then
                resultValue = sh_sharetransactionledger.TotalShare
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("TotalShare"), DbType.Int32, resultValue)
            ' Balance is the only decimal column and is bound as DbType.Decimal; like the integer
            ' fields, only Nothing turns it into NULL here.
            If sh_sharetransactionledger.Balance IsNot Nothing Then
                resultValue = sh_sharetransactionledger.Balance
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Balance"), DbType.Decimal, resultValue)
            ' String fields have no sentinel value: Nothing is written as NULL, and an empty
            ' string is written as an empty string.
            If sh_sharetransactionledger.TrType IsNot Nothing Then
                resultValue = sh_sharetransactionledger.TrType
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("TrType"), DbType.String, resultValue)
            If sh_sharetransactionledger.Mode IsNot Nothing Then
                resultValue = sh_sharetransactionledger.Mode
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Mode"), DbType.String, resultValue)
            If sh_sharetransactionledger.ResolNo IsNot Nothing Then
                resultValue = sh_sharetransactionledger.ResolNo
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ResolNo"), DbType.Int32, resultValue)
            If sh_sharetransactionledger.ResolDate IsNot Nothing AndAlso sh_sharetransactionledger.ResolDate.Value <> DateTime.MinValue Then
                resultValue = sh_sharetransactionledger.ResolDate
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ResolDate"), DbType.DateTime, resultValue)
            If sh_sharetransactionledger.UserId IsNot Nothing Then
                resultValue = sh_sharetransactionledger.UserId
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("UserId"), DbType.Int32, resultValue)
            If sh_sharetransactionledger.EnteredBy IsNot Nothing Then
                resultValue = sh_sharetransactionledger.EnteredBy
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, resultValue)
            If sh_sharetransactionledger.Passedby IsNot Nothing Then
                resultValue = sh_sharetransactionledger.Passedby
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Passedby"), DbType.Int32, resultValue)
            If sh_sharetransactionledger.TransactionFlag IsNot Nothing Then
                resultValue = sh_sharetransactionledger.TransactionFlag
            Else
                resultValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("TransactionFlag"), DbType.String, resultValue)

            ' Without a transaction Enterprise Library opens a connection for the command; with
            ' one, the command is enlisted in that transaction. CInt turns the numeric
            ' scope_identity result into the Integer that is returned by reference.
            Try
                If transaction Is Nothing Then
                    ShareTransactionId = CInt(db.ExecuteScalar(cmd))
                Else
                    ShareTransactionId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only when this method owns it, that is when no
                ' transaction was given; with a transaction the connection belongs to the caller,
                ' who must still commit or roll back and close it.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region " Update Method "

        ''' <summary>
        ''' Overloads without criteria pass Nothing, which makes the full Update match the row by
        ''' the entity's ShareTransactionId.
        ''' </summary>
        Public Shared Function Update(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger) As Integer
            Update = Update(sh_sharetransactionledger, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal transaction As DbTransaction) As Integer
            Update = Update(sh_sharetransactionledger, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(sh_sharetransactionledger, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Overloads taking criteria hand the text on unchanged; the full Update places it verbatim
        ''' after WHERE in place of the key match, so it may hit any number of rows.
        ''' </summary>
        Public Shared Function Update(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal criteria As String) As Integer
            Update = Update(sh_sharetransactionledger, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(sh_sharetransactionledger, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(sh_sharetransactionledger, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full update: only properties that are not Nothing go into the SET list, so Nothing means
        ''' "leave this column as it is", while a MinValue sentinel means "set this column to NULL".
        ''' Returns the number of rows affected, or 0 without touching the database when no property
        ''' is set.
        ''' </summary>
        Public Shared Function Update(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sql As New StringBuilder()
            ' Each field repeats the same pattern: a comma is added only when the builder already
            ' holds text, so the first assignment has no leading comma whichever property comes
            ' first.
            If sh_sharetransactionledger.MemberId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("MemberId = {0}", db.BuildParameterName("MemberId"))
            End If
            If sh_sharetransactionledger.TransactionDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If
            If sh_sharetransactionledger.CertificateNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CertificateNo = {0}", db.BuildParameterName("CertificateNo"))
            End If
            If sh_sharetransactionledger.CertificateDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CertificateDate = {0}", db.BuildParameterName("CertificateDate"))
            End If
            If sh_sharetransactionledger.DistFromNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("DistFromNo = {0}", db.BuildParameterName("DistFromNo"))
            End If
            If sh_sharetransactionledger.DistUptoNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("DistUptoNo = {0}", db.BuildParameterName("DistUptoNo"))
            End If
            If sh_sharetransactionledger.TotalShare IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("TotalShare = {0}", db.BuildParameterName("TotalShare"))
            End If
            If sh_sharetransactionledger.Balance IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
            End If
            If sh_sharetransactionledger.TrType IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("TrType = {0}", db.BuildParameterName("TrType"))
            End If
            If sh_sharetransactionledger.Mode IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Mode = {0}", db.BuildParameterName("Mode"))
            End If
            If sh_sharetransactionledger.ResolNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("ResolNo = {0}", db.BuildParameterName("ResolNo"))
            End If
            If sh_sharetransactionledger.ResolDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("ResolDate = {0}", db.BuildParameterName("ResolDate"))
            End If
            If sh_sharetransactionledger.UserId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("UserId = {0}", db.BuildParameterName("UserId"))
            End If
            If sh_sharetransactionledger.EnteredBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            If sh_sharetransactionledger.Passedby IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Passedby = {0}", db.BuildParameterName("Passedby"))
            End If
            If sh_sharetransactionledger.TransactionFlag IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("TransactionFlag = {0}", db.BuildParameterName("TransactionFlag"))
            End If

            ' No property was set, so there is nothing to update: the method returns 0 before any
            ' WHERE text, command or connection is created.
            If sql.Length = 0 Then
                Return 0
            End If

            ' With no criteria the row is chosen by its key through a parameter; otherwise the
            ' criteria string is placed after WHERE as given.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  ShareTransactionId = {0}", db.BuildParameterName("ShareTransactionId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            ' The UPDATE prefix is inserted at position 0 only now, because the comma test above
            ' relies on the builder being empty until the first assignment. Example: MemberId = 7
            ' and Balance = 12.5 with all else Nothing gives "update sh_ShareTransactionLedger set
            ' MemberId = @MemberId, Balance = @Balance  where  ShareTransactionId =
            ' @ShareTransactionId".
            sql.Insert(0, "update sh_ShareTransactionLedger set ")

            ' Parameters below are added under exactly the same Nothing tests used to build the
            ' SET list, so each placeholder in the text has one parameter; changing a test in one
            ' place but not the other leaves a placeholder unbound or a parameter unused.
            cmd = db.GetSqlStringCommand(sql.ToString())
            If sh_sharetransactionledger.MemberId IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' -2147483648 is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.MemberId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("MemberId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("MemberId"), DbType.Int32, sh_sharetransactionledger.MemberId)
                End If

            End If

            If sh_sharetransactionledger.TransactionDate IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' Date.MinValue (01/01/0001) is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.TransactionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, sh_sharetransactionledger.TransactionDate)
                End If

            End If

            If sh_sharetransactionledger.CertificateNo IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' -2147483648 is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.CertificateNo.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CertificateNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CertificateNo"), DbType.Int32, sh_sharetransactionledger.CertificateNo)
                End If

            End If

            If sh_sharetransactionledger.CertificateDate IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' Date.MinValue (01/01/0001) is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.CertificateDate.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CertificateDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CertificateDate"), DbType.DateTime, sh_sharetransactionledger.CertificateDate)
                End If

            End If

            If sh_sharetransactionledger.DistFromNo IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' -2147483648 is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.DistFromNo.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DistFromNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DistFromNo"), DbType.Int32, sh_sharetransactionledger.DistFromNo)
                End If

            End If

            If sh_sharetransactionledger.DistUptoNo IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' -2147483648 is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.DistUptoNo.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DistUptoNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DistUptoNo"), DbType.Int32, sh_sharetransactionledger.DistUptoNo)
                End If

            End If

            If sh_sharetransactionledger.TotalShare IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' -2147483648 is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.TotalShare.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("TotalShare"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TotalShare"), DbType.Int32, sh_sharetransactionledger.TotalShare)
                End If

            End If

            If sh_sharetransactionledger.Balance IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' Decimal.MinValue is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.Balance.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("Balance"), DbType.Decimal, sh_sharetransactionledger.Balance)
                End If

            End If

            ' TrType, Mode and TransactionFlag have no sentinel check, so a string cannot be set
            ' to NULL through Update; an empty string is written as an empty string.
            If sh_sharetransactionledger.TrType IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("TrType"), DbType.String, sh_sharetransactionledger.TrType)
            End If

            If sh_sharetransactionledger.Mode IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Mode"), DbType.String, sh_sharetransactionledger.Mode)
            End If

            If sh_sharetransactionledger.ResolNo IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' -2147483648 is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.ResolNo.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ResolNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ResolNo"), DbType.Int32, sh_sharetransactionledger.ResolNo)
                End If

            End If

            If sh_sharetransactionledger.ResolDate IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' Date.MinValue (01/01/0001) is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.ResolDate.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ResolDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ResolDate"), DbType.DateTime, sh_sharetransactionledger.ResolDate)
                End If

            End If

            If sh_sharetransactionledger.UserId IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' -2147483648 is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.UserId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("UserId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("UserId"), DbType.Int32, sh_sharetransactionledger.UserId)
                End If

            End If

            If sh_sharetransactionledger.EnteredBy IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' -2147483648 is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.EnteredBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, sh_sharetransactionledger.EnteredBy)
                End If

            End If

            If sh_sharetransactionledger.Passedby IsNot Nothing Then
                ' Checking for the data type minimum values.
                ' -2147483648 is assign by system for the null value. So, here we checking the value by this.
                If sh_sharetransactionledger.Passedby.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("Passedby"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("Passedby"), DbType.Int32, sh_sharetransactionledger.Passedby)
                End If

            End If

            If sh_sharetransactionledger.TransactionFlag IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("TransactionFlag"), DbType.String, sh_sharetransactionledger.TransactionFlag)
            End If

            ' The key parameter is needed only when the key placeholder was written; with criteria
            ' the entity's ShareTransactionId is ignored.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("ShareTransactionId"), DbType.Int32, sh_sharetransactionledger.ShareTransactionId)
            End If
            Dim result As Integer
            ' ExecuteNonQuery returns the count of rows changed, so 0 here means the WHERE clause
            ' matched no row.
            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(cmd)
                Else
                    result = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when no transaction was given,
                ' leaving a caller's transaction connection open.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try

            Return result

        End Function

#End Region

#Region " Delete Method "

        ''' <summary>
        ''' Entity overloads delete the single row whose ShareTransactionId matches the entity's
        ''' key.
        ''' </summary>
        Public Shared Function Delete(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger) As Integer
            Delete = Delete(sh_sharetransactionledger, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(sh_sharetransactionledger, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(sh_sharetransactionledger, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-only overloads pass Nothing as the entity; this works because the full Delete
        ''' reads the entity only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full delete: removes the row matching the entity's key, or every row matching criteria
        ''' when criteria is given, and returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal sh_sharetransactionledger As sh_ShareTransactionLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from sh_ShareTransactionLedger")
            ' Example: with no criteria the text becomes "delete from sh_ShareTransactionLedger
            ' where ShareTransactionId =  @ShareTransactionId" on SQL Server; criteria "MemberId =
            ' 5" gives "... where MemberId = 5" and may remove several rows.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where ShareTransactionId =  {0}", db.BuildParameterName("ShareTransactionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlCommand.ToString())
            ' This is the only place the entity is read, so a Nothing entity is accepted whenever
            ' criteria is non-empty.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("ShareTransactionId"), DbType.Int32, sh_sharetransactionledger.ShareTransactionId)
            End If
            Dim result As Integer
            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(cmd)
                Else
                    result = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try

            ' Rows actually deleted; 0 means nothing matched.
            Return result

        End Function

#End Region

#Region " Retrieve Method "

        ''' <summary>
        ''' Main read: selects every column, adds the criteria verbatim after WHERE when given, and
        ''' maps each row through BuildList; an empty or Nothing criteria returns the whole table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sh_ShareTransactionLedger)

            Dim sql As String = "select * from sh_ShareTransactionLedger"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try
                ' ExecuteReader returns an IDataReader, which is cast to DbDataReader so BuildList
                ' can take it; the Return inside Try still runs the Finally below before the list
                ' reaches the caller.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' see whether the dataReader is opened then only close...
                If (Not dataReader Is Nothing) AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' No criteria and the default connection: every row of the table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of sh_ShareTransactionLedger)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of sh_ShareTransactionLedger)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the integer key into criteria, e.g. 42 gives "select * from
        ''' sh_ShareTransactionLedger where ShareTransactionId = 42"; returns the first mapped row,
        ''' or Nothing when no row matches.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal sharetransactionid As Integer, ByVal connectionStringName As String) As sh_ShareTransactionLedger
            Dim list As List(Of sh_ShareTransactionLedger) = Retrieve(String.Format("ShareTransactionId = {0}", sharetransactionid), connectionStringName)
            If list.Count = 0 Then
                Return Nothing
            Else
                Return list(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal sharetransactionid As Integer) As sh_ShareTransactionLedger
            Return RetrieveByKey(sharetransactionid, String.Empty)
        End Function

        ''' <summary>
        ''' Reads each row of the open reader into a new entity, looking up every column by name, so
        ''' the result set must contain all seventeen columns or the reader's indexer throws.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of sh_ShareTransactionLedger)

            Dim sh_sharetransactionledgerList As New List(Of sh_ShareTransactionLedger)

            ' Read advances one row at a time and returns False after the last, so an empty result
            ' gives an empty list, not Nothing.
            While dataReader.Read()

                Dim sh_sharetransactionledger As New sh_ShareTransactionLedger()

                ' A NULL column is skipped, leaving that property at whatever value a new
                ' sh_ShareTransactionLedger gives it.
                If Not IsDBNull(dataReader("ShareTransactionId")) Then
                    sh_sharetransactionledger.ShareTransactionId = CType(dataReader("ShareTransactionId"), Integer)
                End If

                If Not IsDBNull(dataReader("MemberId")) Then
                    sh_sharetransactionledger.MemberId = CType(dataReader("MemberId"), Integer)
                End If

                If Not IsDBNull(dataReader("TransactionDate")) Then
                    sh_sharetransactionledger.TransactionDate = CType(dataReader("TransactionDate"), Date)
                End If

                If Not IsDBNull(dataReader("CertificateNo")) Then
                    sh_sharetransactionledger.CertificateNo = CType(dataReader("CertificateNo"), Integer)
                End If

                If Not IsDBNull(dataReader("CertificateDate")) Then
                    sh_sharetransactionledger.CertificateDate = CType(dataReader("CertificateDate"), Date)
                End If

                If Not IsDBNull(dataReader("DistFromNo")) Then
                    sh_sharetransactionledger.DistFromNo = CType(dataReader("DistFromNo"), Integer)
                End If

                If Not IsDBNull(dataReader("DistUptoNo")) Then
                    sh_sharetransactionledger.DistUptoNo = CType(dataReader("DistUptoNo"), Integer)
                End If

                If Not IsDBNull(dataReader("TotalShare")) Then
                    sh_sharetransactionledger.TotalShare = CType(dataReader("TotalShare"), Integer)
                End If

                If Not IsDBNull(dataReader("Balance")) Then
                    sh_sharetransactionledger.Balance = CType(dataReader("Balance"), Decimal)
                End If

                If Not IsDBNull(dataReader("TrType")) Then
                    sh_sharetransactionledger.TrType = CType(dataReader("TrType"), String)
                End If

                If Not IsDBNull(dataReader("Mode")) Then
                    sh_sharetransactionledger.Mode = CType(dataReader("Mode"), String)
                End If

                If Not IsDBNull(dataReader("ResolNo")) Then
                    sh_sharetransactionledger.ResolNo = CType(dataReader("ResolNo"), Integer)
                End If

                If Not IsDBNull(dataReader("ResolDate")) Then
                    sh_sharetransactionledger.ResolDate = CType(dataReader("ResolDate"), Date)
                End If

                If Not IsDBNull(dataReader("UserId")) Then
                    sh_sharetransactionledger.UserId = CType(dataReader("UserId"), Integer)
                End If

                If Not IsDBNull(dataReader("EnteredBy")) Then
                    sh_sharetransactionledger.EnteredBy = CType(dataReader("EnteredBy"), Integer)
                End If

                If Not IsDBNull(dataReader("Passedby")) Then
                    sh_sharetransactionledger.Passedby = CType(dataReader("Passedby"), Integer)
                End If

                If Not IsDBNull(dataReader("TransactionFlag")) Then
                    sh_sharetransactionledger.TransactionFlag = CType(dataReader("TransactionFlag"), String)
                End If
                ' A fresh entity is created on each pass, so every list item is a separate object
                ' in reader order.
                sh_sharetransactionledgerList.Add(sh_sharetransactionledger)

            End While

            Return sh_sharetransactionledgerList

        End Function

#End Region

#Region " To List Of Objects "

        ''' <summary>
        ''' Converts a DataTable into entities by reflection: every public property of
        ''' sh_ShareTransactionLedger is copied from the column of the same name. Each property must
        ''' be writable and have a matching column, whose value must be assignable to the property
        ''' type, or SetValue or the row indexer throws.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sh_ShareTransactionLedger)

            ' An empty table gives Nothing rather than an empty list, so callers must check for
            ' Nothing before using the result.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim sh_sharetransactionledgerList As New List(Of sh_ShareTransactionLedger)
            ' This first instance is used only to read the property list; a new one is created for
            ' each row below.
            Dim sh_sharetransactionledger As New sh_ShareTransactionLedger()

            Dim dr As DataRow
            ' The property list is fetched once and reused for every row, since all rows map to
            ' the same type.
            Dim pi() As System.Reflection.PropertyInfo = sh_sharetransactionledger.GetType().GetProperties()

            Dim index As Integer
            For index = 0 To dt.Rows.Count - 1

                dr = dt.Rows(index)
                ' Without a new instance per row, every list entry would refer to the same object
                ' holding the last row's values.
                sh_sharetransactionledger = New sh_ShareTransactionLedger()

                For Each p As PropertyInfo In pi
                    ' DBNull becomes Nothing on the property; all other values are assigned as
                    ' they come from the row.
                    If dr(p.Name) Is System.DBNull.Value Then
                        p.SetValue(sh_sharetransactionledger, Nothing, Nothing)
                    Else
                        p.SetValue(sh_sharetransactionledger, dr(p.Name), Nothing)
                    End If
                Next
                sh_sharetransactionledgerList.Add(sh_sharetransactionledger)
            Next
            sh_sharetransactionledger = Nothing
            pi = Nothing

            Return sh_sharetransactionledgerList

        End Function

#End Region

#Region " To DataTable "

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first list item, then one
        ''' row per item. An empty list returns Nothing rather than an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal sh_sharetransactionledgerList As List(Of sh_ShareTransactionLedger)) As DataTable

            If sh_sharetransactionledgerList.Count = 0 Then
                Return Nothing
            End If

            ' Columns are taken from the runtime type of the first item only, so every item is
            ' read with that property list.
            Dim pi() As System.Reflection.PropertyInfo = sh_sharetransactionledgerList(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable
            Dim index As Integer

            While (index < pi.Length)
                Dim p As PropertyInfo = pi(index)
                ' For a generic property type the text between the brackets becomes the column
                ' type: "System.Nullable`1[System.Int32]" is cut to "[System.Int32]", brackets are
                ' removed, and Type.GetType("System.Int32", False, True) looks it up without
                ' throwing and ignoring case. This gives the column the underlying type rather
                ' than the Nullable wrapper.
                If (p.PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types, such as String, are used as the column type
                    ' directly.
                    dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
                End If
                index += 1
            End While

            Dim sh_sharetransactionledger As sh_ShareTransactionLedger
            Dim dr As DataRow

            ' The same index variable was used for the column loop and now holds the property
            ' count, so it must be reset to 0 before walking the list.
            index = 0
            While (index < sh_sharetransactionledgerList.Count)

                sh_sharetransactionledger = sh_sharetransactionledgerList(index)
                dr = dt.NewRow

                For Each p As PropertyInfo In pi
                    ' A property that is Nothing is stored as DBNull so the row keeps a NULL
                    ' rather than failing on a Nothing value for a typed column.
                    If (p.GetValue(sh_sharetransactionledger, Nothing) Is Nothing) Then
                        dr(p.Name) = System.DBNull.Value
                    Else
                        dr(p.Name) = p.GetValue(sh_sharetransactionledger, Nothing)
                    End If
                Next

                ' NewRow only creates a row with the table's schema; Rows.Add attaches it, so each
                ' item appears once in list order.
                dt.Rows.Add(dr)
                index += 1
            End While

            dr = Nothing
            pi = Nothing

            Return dt

        End Function

#End Region

    End Class

End Namespace
