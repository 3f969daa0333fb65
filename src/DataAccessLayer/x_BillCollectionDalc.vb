#Region " Imports "

Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Maps x_BillCollection objects to and from the x_BillCollection table through Enterprise
    ''' Library's Database, using SQL text built at run time. Each group of public overloads fills
    ''' in defaults and forwards to one full method per operation. That method picks the database
    ''' from a connection string name, falling back to ConfigManager.ConnectionStringName. It then
    ''' builds the statement, binds parameters and runs it, inside a caller's DbTransaction when one
    ''' is given. Reads go through Retrieve, which hands an open reader to BuildList.
    ''' ToListOfObjects and ToDataTable convert between lists and DataTables by reflecting over the
    ''' entity's public properties.
    ''' </summary>
    Public Class x_BillCollectionDalc

#Region " Insert Overloads "

#Region " public void Insert(x_BillCollection x_billcollection) "

        ''' <summary>
        ''' Inserts a record into the x_BillCollection table.
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        Public Shared Sub Insert(ByVal x_billcollection As x_BillCollection)
            ' Passing Nothing, an empty name and 0 sends the row through the full overload with no
            ' transaction and the default connection. The literal 0 fills the ByRef slot, so the
            ' key generated there is discarded.
            Insert(x_billcollection, Nothing, String.Empty, 0)
        End Sub

#End Region

#Region " public void Insert(x_BillCollection x_billcollection, string connectionStringName ) "

        ''' <summary>
        ''' Inserts a record into the x_BillCollection table.
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Sub Insert(ByVal x_billcollection As x_BillCollection, ByVal connectionStringName As String)
            ' Same as the plain overload but on the named connection; a literal again fills the
            ' ByRef slot, so the new key is not returned.
            Insert(x_billcollection, Nothing, connectionStringName, 0)
        End Sub

#End Region

#Region " public void Insert(x_BillCollection x_billcollection, ref int BillCollectionId) "

        ''' <summary>
        ''' Inserts a record into the x_BillCollection table.
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="BillCollectionId">The <see cref="System.Int32">Int32</see> BillCollectionId.</param>
        Public Shared Sub Insert(ByVal x_billcollection As x_BillCollection, ByRef BillCollectionId As Int32)
            ' BillCollectionId is forwarded ByRef, so after the call the caller's variable holds
            ' the key the database assigned. Its value on entry is ignored.
            Insert(x_billcollection, Nothing, String.Empty, BillCollectionId)
        End Sub

#End Region

#Region " public void Insert(x_BillCollection x_billcollection, string connectionStringName, ref int BillCollectionId) "

        ''' <summary>
        ''' Inserts a record into the x_BillCollection table.
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <param name="BillCollectionId">The <see cref="System.Int32">Int32</see> BillCollectionId.</param>
        Public Shared Sub Insert(ByVal x_billcollection As x_BillCollection, ByVal connectionStringName As String, ByRef BillCollectionId As Int32)
            ' Named connection plus key output: the caller's BillCollectionId variable is
            ' overwritten with the new identity.
            Insert(x_billcollection, Nothing, connectionStringName, BillCollectionId)
        End Sub

#End Region

#Region " public void Insert(x_BillCollection x_billcollection, DbTransaction transaction, ref int BillCollectionId) "

        ''' <summary>
        ''' Inserts a record into the x_BillCollection table.
        ''' A SqlTransaction object can be supplied or a null version of the object
        ''' (Nothing in Visual Basic).
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="transaction">A Configured SqlTransaction object.</param>
        ''' <param name="BillCollectionId">The <see cref="System.Int32">Int32</see> BillCollectionId.</param>
        Public Shared Sub Insert(ByVal x_billcollection As x_BillCollection, ByVal transaction As DbTransaction, ByRef BillCollectionId As Int32)
            ' Runs inside the given transaction, or standalone when it is Nothing, on the default
            ' connection, and writes the new key back through BillCollectionId.
            Insert(x_billcollection, transaction, String.Empty, BillCollectionId)
        End Sub

#End Region

#Region " public void Insert(x_BillCollection x_billcollection, DbTransaction transaction, string connectionStringName) "

        ''' <summary>
        ''' Inserts a record into the x_BillCollection table.
        ''' A SqlTransaction object can be supplied or a null version of the object
        ''' (Nothing in Visual Basic).
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="transaction">A Configured SqlTransaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Sub Insert(ByVal x_billcollection As x_BillCollection, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' Transaction plus named connection; the generated key is not handed back to the
            ' caller.
            Insert(x_billcollection, transaction, connectionStringName, 0)
        End Sub

#End Region

#Region " public void Insert(x_BillCollection x_billcollection, DbTransaction transaction) "

        ''' <summary>
        ''' Inserts a record into the x_BillCollection table.
        ''' A SqlTransaction object can be supplied or a null version of the object
        ''' (Nothing in Visual Basic).
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="transaction">A Configured SqlTransaction object.</param>
        Public Shared Sub Insert(ByVal x_billcollection As x_BillCollection, ByVal transaction As DbTransaction)
            ' Transaction on the default connection with no key returned; a Nothing transaction
            ' makes this the same as the one-argument Insert.
            Insert(x_billcollection, transaction, String.Empty, 0)
        End Sub

#End Region

#Region " public void Insert(x_BillCollection x_billcollection, DbTransaction transaction, string connectionStringName, ref int BillCollectionId) "

        ''' <summary>
        ''' Inserts a record into the x_BillCollection table.
        ''' A SqlTransaction object can be supplied or a null version of the object
        ''' (Nothing in Visual Basic).
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="transaction">A Configured SqlTransaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <param name="BillCollectionId">The <see cref="System.Int32">Int32</see> BillCollectionId.</param>
        Public Shared Sub Insert(ByVal x_billcollection As x_BillCollection, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BillCollectionId As Int32)
            ' All Insert overloads end here. An empty or Nothing connectionStringName selects the
            ' name held in ConfigManager.ConnectionStringName. Any other value must name a
            ' connection string that DatabaseFactory can find in configuration.
            Dim db As Database

            'Creates A Database Instance
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            cmd = Nothing
            ' o holds each parameter value in turn. AddInParameter receives its current value, so
            ' reassigning o for the next column leaves parameters already added unchanged.
            Dim o As Object
            o = Nothing

            ' The statement is a two-part batch: an INSERT listing every column except
            ' BillCollectionId, followed by select scope_identity(). ExecuteScalar therefore
            ' returns the identity that the INSERT just generated.
            Dim sql As New StringBuilder
            ' Column names are bracketed so that any name colliding with a SQL keyword is still
            ' read as an identifier.
            sql.Append("insert into x_BillCollection(")
            ' Placeholders are matched to these columns by position, so their order below must
            ' match this list. A column added to the table needs an entry here, a placeholder and
            ' a bound parameter.
            sql.Append("[DemandDraftId], [BillNo], [DateOfReceipt], [InstrumentTypeId], [InstrumentDate], [InstrumentNo], [AccountId], [SentOn], [DrawnBank], [CollectingBank], [Place], [Amount], [RealisedAmount], [Postage], [OurCommission], [ServiceCharges], [OtherCharges], [IsRealised], [RealisationDate], [IsReturned], [ReturnDate], [ReturnCode], [PassFlag], [IBCOBCFlag], [DebitAccountId], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            ' BuildParameterName gives the provider's placeholder form of each name, for SQL
            ' Server an '@' prefix. The same call is used when adding the parameters, so the names
            ' in the text and in the parameter collection agree.
            sql.AppendFormat("{0}", db.BuildParameterName("DemandDraftId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("BillNo"))
            sql.AppendFormat(", {0}", db.BuildParameterName("DateOfReceipt"))
            sql.AppendFormat(", {0}", db.BuildParameterName("InstrumentTypeId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("InstrumentDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("InstrumentNo"))
            sql.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("SentOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("DrawnBank"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CollectingBank"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Place"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Amount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("RealisedAmount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Postage"))
            sql.AppendFormat(", {0}", db.BuildParameterName("OurCommission"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ServiceCharges"))
            sql.AppendFormat(", {0}", db.BuildParameterName("OtherCharges"))
            sql.AppendFormat(", {0}", db.BuildParameterName("IsRealised"))
            sql.AppendFormat(", {0}", db.BuildParameterName("RealisationDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("IsReturned"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ReturnDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ReturnCode"))
            sql.AppendFormat(", {0}", db.BuildParameterName("PassFlag"))
            sql.AppendFormat(", {0}", db.BuildParameterName("IBCOBCFlag"))
            sql.AppendFormat(", {0}", db.BuildParameterName("DebitAccountId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            ' Closes the values list before the second statement of the batch.
            sql.Append(")")
            ' scope_identity() returns the last identity value created in the current scope and
            ' session. Identities produced by triggers or by other connections are therefore not
            ' returned. As a separate SELECT it supplies the single value ExecuteScalar reads.
            sql.Append(" select scope_identity()")

            'Creates A Sql String Command
            cmd = db.GetSqlStringCommand(sql.ToString())

            ' Each nullable property is bound as its value when it has one and as DBNull when it
            ' is Nothing. An unset property stores NULL rather than being left out, and every
            ' listed column gets a parameter.
            If x_billcollection.DemandDraftId IsNot Nothing Then
                o = x_billcollection.DemandDraftId
            Else
                o = DBNull.Value
            End If
            ' The DbType given for each parameter sets how the provider sends the value,
            ' independent of the boxed object's own type.
            db.AddInParameter(cmd, db.BuildParameterName("DemandDraftId"), DbType.Int32, o)
            If x_billcollection.BillNo IsNot Nothing Then
                o = x_billcollection.BillNo
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("BillNo"), DbType.Int32, o)
            ' A date counts as empty either when it is Nothing or when it equals
            ' DateTime.MinValue; in both cases NULL is stored. AndAlso reads .Value only after the
            ' Nullable is known to hold a value, since reading Value of an empty Nullable throws
            ' InvalidOperationException. Example: a DateOfReceipt of DateTime.MinValue is sent as
            ' DBNull, not as year 1.
            If x_billcollection.DateOfReceipt IsNot Nothing AndAlso x_billcollection.DateOfReceipt.Value <> DateTime.MinValue Then
                o = x_billcollection.DateOfReceipt
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DateOfReceipt"), DbType.DateTime, o)
            ' Integer properties have no sentinel check on insert: Int32.MinValue is written as
            ' that number. Update, by contrast, maps it to NULL.
            If x_billcollection.InstrumentTypeId IsNot Nothing Then
                o = x_billcollection.InstrumentTypeId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, o)
            If x_billcollection.InstrumentDate IsNot Nothing AndAlso x_billcollection.InstrumentDate.Value <> DateTime.MinValue Then
                o = x_billcollection.InstrumentDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InstrumentDate"), DbType.DateTime, o)
            ' String properties are tested only for Nothing, so an empty string is stored as an
            ' empty string, not as NULL.
            If x_billcollection.InstrumentNo IsNot Nothing Then
                o = x_billcollection.InstrumentNo
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InstrumentNo"), DbType.String, o)
            If x_billcollection.AccountId IsNot Nothing Then
                o = x_billcollection.AccountId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, o)
            If x_billcollection.SentOn IsNot Nothing AndAlso x_billcollection.SentOn.Value <> DateTime.MinValue Then
                o = x_billcollection.SentOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("SentOn"), DbType.DateTime, o)
            If x_billcollection.DrawnBank IsNot Nothing Then
                o = x_billcollection.DrawnBank
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DrawnBank"), DbType.String, o)
            If x_billcollection.CollectingBank IsNot Nothing Then
                o = x_billcollection.CollectingBank
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CollectingBank"), DbType.String, o)
            If x_billcollection.Place IsNot Nothing Then
                o = x_billcollection.Place
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Place"), DbType.String, o)
            ' Decimal amounts follow the integer rule: Nothing becomes NULL, and any value,
            ' including Decimal.MinValue, is written unchanged. Example: Amount = 1500.50 binds
            ' 1500.50, while Amount = Nothing binds DBNull.
            If x_billcollection.Amount IsNot Nothing Then
                o = x_billcollection.Amount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, o)
            If x_billcollection.RealisedAmount IsNot Nothing Then
                o = x_billcollection.RealisedAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("RealisedAmount"), DbType.Decimal, o)
            If x_billcollection.Postage IsNot Nothing Then
                o = x_billcollection.Postage
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Postage"), DbType.Decimal, o)
            If x_billcollection.OurCommission IsNot Nothing Then
                o = x_billcollection.OurCommission
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OurCommission"), DbType.Decimal, o)
            If x_billcollection.ServiceCharges IsNot Nothing Then
                o = x_billcollection.ServiceCharges
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ServiceCharges"), DbType.Decimal, o)
            If x_billcollection.OtherCharges IsNot Nothing Then
                o = x_billcollection.OtherCharges
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OtherCharges"), DbType.Decimal, o)
            ' Boolean flags are nullable too, so a flag left as Nothing stores NULL rather than
            ' False.
            If x_billcollection.IsRealised IsNot Nothing Then
                o = x_billcollection.IsRealised
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsRealised"), DbType.Boolean, o)
            If x_billcollection.RealisationDate IsNot Nothing AndAlso x_billcollection.RealisationDate.Value <> DateTime.MinValue Then
                o = x_billcollection.RealisationDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("RealisationDate"), DbType.DateTime, o)
            If x_billcollection.IsReturned IsNot Nothing Then
                o = x_billcollection.IsReturned
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsReturned"), DbType.Boolean, o)
            If x_billcollection.ReturnDate IsNot Nothing AndAlso x_billcollection.ReturnDate.Value <> DateTime.MinValue Then
                o = x_billcollection.ReturnDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ReturnDate"), DbType.DateTime, o)
            If x_billcollection.ReturnCode IsNot Nothing Then
                o = x_billcollection.ReturnCode
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ReturnCode"), DbType.Int32, o)
            If x_billcollection.PassFlag IsNot Nothing Then
                o = x_billcollection.PassFlag
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PassFlag"), DbType.Boolean, o)
            If x_billcollection.IBCOBCFlag IsNot Nothing Then
                o = x_billcollection.IBCOBCFlag
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IBCOBCFlag"), DbType.Boolean, o)
            If x_billcollection.DebitAccountId IsNot Nothing Then
                o = x_billcollection.DebitAccountId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DebitAccountId"), DbType.Int32, o)
            If x_billcollection.Remarks IsNot Nothing Then
                o = x_billcollection.Remarks
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, o)
            If x_billcollection.CreatedBy IsNot Nothing Then
                o = x_billcollection.CreatedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)
            ' Audit fields are bound like any other column and are not filled in here. A caller
            ' that leaves CreatedBy or CreatedOn as Nothing stores NULL.
            If x_billcollection.CreatedOn IsNot Nothing AndAlso x_billcollection.CreatedOn.Value <> DateTime.MinValue Then
                o = x_billcollection.CreatedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)
            If x_billcollection.LastModifiedBy IsNot Nothing Then
                o = x_billcollection.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)
            If x_billcollection.LastModifiedOn IsNot Nothing AndAlso x_billcollection.LastModifiedOn.Value <> DateTime.MinValue Then
                o = x_billcollection.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

            ' Only execution sits inside Try. Errors while building the command propagate
            ' directly, and the Finally below runs whatever the outcome of the execution.
            Try

                ' With no transaction, the Database supplies its own connection for this call.
                ' ExecuteScalar returns an Object that is converted implicitly to Int32 on
                ' assignment, and that conversion throws if the batch yields DBNull.
                If transaction Is Nothing Then
                    'ExecuteScalar To Get The Auto Increment Key
                    BillCollectionId = db.ExecuteScalar(cmd)
                Else
                    ' Inside a transaction the command runs on the transaction's connection. The
                    ' insert then commits or rolls back together with the rest of the caller's
                    ' work.
                    BillCollectionId = db.ExecuteScalar(cmd, transaction)
                End If

            Catch ex As Exception
                ' The exception is rethrown to the caller, after the Finally block has done its
                ' connection cleanup.
                Throw ex
            Finally
                ' Only connections this method used on its own are closed. A caller-supplied
                ' transaction owns its connection, and closing it here would cut off the caller's
                ' remaining work in that transaction.
                If transaction Is Nothing Then
                    ' Both checks guard Close: the command's connection may be unset, or may
                    ' already be closed.
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try

        End Sub

#End Region

#End Region

#Region " Update Overloads "

#Region " public int Update(x_BillCollection x_billcollection) "

        ''' <summary>
        ''' Updates a record in the x_BillCollection table.
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        Public Shared Function Update(ByVal x_billcollection As x_BillCollection) As Integer
            ' Nothing for criteria means the row is matched by x_billcollection.BillCollectionId.
            ' Runs with no transaction on the default connection and returns the affected-row
            ' count.
            Return Update(x_billcollection, Nothing, Nothing, String.Empty)
        End Function

#End Region

#Region " public int Update(x_BillCollection x_billcollection, DbTransaction transaction) "

        ''' <summary>
        ''' Updates a record in the x_BillCollection table.
        ''' A SqlTransaction object can be supplied or a null version of the object
        ''' (Nothing in Visual Basic).
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="transaction">A Configured SqlTransaction object.</param>
        Public Shared Function Update(ByVal x_billcollection As x_BillCollection, ByVal transaction As DbTransaction) As Integer
            ' Matches by primary key inside the given transaction, or standalone when the
            ' transaction is Nothing.
            Return Update(x_billcollection, Nothing, transaction, String.Empty)
        End Function

#End Region

#Region " public int Update(x_BillCollection x_billcollection, DbTransaction transaction, string connectionStringName ) "

        ''' <summary>
        ''' Updates a record in the x_BillCollection table.
        ''' A SqlTransaction object can be supplied or a null version of the object
        ''' (Nothing in Visual Basic).
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="transaction">A Configured SqlTransaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Function Update(ByVal x_billcollection As x_BillCollection, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key match with the caller's transaction and a named connection. In the full
            ' overload, criteria comes before transaction, which is why Nothing is second here.
            Return Update(x_billcollection, Nothing, transaction, connectionStringName)
        End Function

#End Region

#Region " public int Update(x_BillCollection x_billcollection, string criteria ) "

        ''' <summary>
        ''' Updates a record in the x_BillCollection table.
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="criteria">A filter criteria.</param>
        Public Shared Function Update(ByVal x_billcollection As x_BillCollection, ByVal criteria As String) As Integer
            ' criteria is appended verbatim after WHERE, so it is SQL text such as "AccountId =
            ' 12" and may match many rows. Each matched row receives the same non-Nothing
            ' properties.
            Return Update(x_billcollection, criteria, Nothing, String.Empty)
        End Function

#End Region

#Region " public int Update(x_BillCollection x_billcollection, string criteria, string connectionStringName) "

        ''' <summary>
        ''' Updates a record in the x_BillCollection table.
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="criteria">A filter criteria.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Function Update(ByVal x_billcollection As x_BillCollection, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Filter update on a named connection with no transaction.
            Return Update(x_billcollection, criteria, Nothing, connectionStringName)
        End Function

#End Region

#Region " public int Update(x_BillCollection x_billcollection, string criteria, DbTransaction transaction) "

        ''' <summary>
        ''' Updates a record in the x_BillCollection table.
        ''' A SqlTransaction object can be supplied or a null version of the object
        ''' (Nothing in Visual Basic).
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="transaction">A Configured SqlTransaction object.</param>
        ''' <param name="criteria">A filter criteria.</param>
        Public Shared Function Update(ByVal x_billcollection As x_BillCollection, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Filter update inside a transaction on the default connection.
            Return Update(x_billcollection, criteria, transaction, String.Empty)
        End Function

#End Region

#Region " public int Update(x_BillCollection x_billcollection, string criteria, DbTransaction transaction, string connectionStringName) "

        ''' <summary>
        ''' Updates a record in the x_BillCollection table.
        ''' A SqlTransaction object can be supplied or a null version of the object
        ''' (Nothing in Visual Basic).
        ''' </summary>
        ''' <param name="x_billcollection">A x_BillCollection object.</param>
        ''' <param name="criteria">A filter criteria.</param>
        ''' <param name="transaction">A Configured SqlTransaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Function Update(ByVal x_billcollection As x_BillCollection, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' All Update overloads end here. Only columns whose properties are not Nothing are
            ' written, so Nothing means leave unchanged. The result is the number of rows changed,
            ' or 0 when no property is set.
            Dim db As Database

            'Creates A Database Instance
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            cmd = Nothing
            ' sql first collects only the SET assignments, and the UPDATE keyword is inserted at
            ' position 0 afterwards. Building it this way lets the emptiness test below see
            ' whether any assignment was added.
            Dim sql As New StringBuilder

            ' Each assignment is added only when the property has a value. The separator test
            ' checks whether anything was appended before, so the first assignment gets no leading
            ' comma.
            If x_billcollection.DemandDraftId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                ' Example: with only DemandDraftId = 7 and Remarks = "ok" set, the builder ends as
                ' "DemandDraftId = @DemandDraftId, Remarks = @Remarks" on SQL Server.
                sql.AppendFormat("DemandDraftId = {0}", db.BuildParameterName("DemandDraftId"))
            End If
            If x_billcollection.BillNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("BillNo = {0}", db.BuildParameterName("BillNo"))
            End If
            ' The SET list tests dates only for Nothing, so a MinValue date is still assigned
            ' here. The parameter step below then turns it into NULL.
            If x_billcollection.DateOfReceipt IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("DateOfReceipt = {0}", db.BuildParameterName("DateOfReceipt"))
            End If
            If x_billcollection.InstrumentTypeId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("InstrumentTypeId = {0}", db.BuildParameterName("InstrumentTypeId"))
            End If
            If x_billcollection.InstrumentDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("InstrumentDate = {0}", db.BuildParameterName("InstrumentDate"))
            End If
            ' Strings: any non-Nothing value, including an empty string, is written.
            If x_billcollection.InstrumentNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("InstrumentNo = {0}", db.BuildParameterName("InstrumentNo"))
            End If
            If x_billcollection.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If x_billcollection.SentOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("SentOn = {0}", db.BuildParameterName("SentOn"))
            End If
            If x_billcollection.DrawnBank IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("DrawnBank = {0}", db.BuildParameterName("DrawnBank"))
            End If
            If x_billcollection.CollectingBank IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CollectingBank = {0}", db.BuildParameterName("CollectingBank"))
            End If
            If x_billcollection.Place IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Place = {0}", db.BuildParameterName("Place"))
            End If
            If x_billcollection.Amount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
            End If
            If x_billcollection.RealisedAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("RealisedAmount = {0}", db.BuildParameterName("RealisedAmount"))
            End If
            If x_billcollection.Postage IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Postage = {0}", db.BuildParameterName("Postage"))
            End If
            If x_billcollection.OurCommission IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("OurCommission = {0}", db.BuildParameterName("OurCommission"))
            End If
            If x_billcollection.ServiceCharges IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("ServiceCharges = {0}", db.BuildParameterName("ServiceCharges"))
            End If
            If x_billcollection.OtherCharges IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("OtherCharges = {0}", db.BuildParameterName("OtherCharges"))
            End If
            If x_billcollection.IsRealised IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("IsRealised = {0}", db.BuildParameterName("IsRealised"))
            End If
            If x_billcollection.RealisationDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("RealisationDate = {0}", db.BuildParameterName("RealisationDate"))
            End If
            If x_billcollection.IsReturned IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("IsReturned = {0}", db.BuildParameterName("IsReturned"))
            End If
            If x_billcollection.ReturnDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("ReturnDate = {0}", db.BuildParameterName("ReturnDate"))
            End If
            If x_billcollection.ReturnCode IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("ReturnCode = {0}", db.BuildParameterName("ReturnCode"))
            End If
            If x_billcollection.PassFlag IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
            End If
            If x_billcollection.IBCOBCFlag IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("IBCOBCFlag = {0}", db.BuildParameterName("IBCOBCFlag"))
            End If
            If x_billcollection.DebitAccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("DebitAccountId = {0}", db.BuildParameterName("DebitAccountId"))
            End If
            If x_billcollection.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If x_billcollection.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Audit fields follow the same rule: CreatedBy and CreatedOn are overwritten whenever
            ' they are set on the object passed in. Leave them Nothing to keep the stored values.
            If x_billcollection.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_billcollection.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_billcollection.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' No property set means no statement. The method returns 0 without opening a
            ' connection or touching the table.
            If sql.Length = 0 Then
                Return 0
            End If

            ' Without criteria the row is addressed by its key, and a BillCollectionId parameter
            ' is added further down under the same test. With criteria, that parameter is never
            ' added.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  BillCollectionId = {0}", db.BuildParameterName("BillCollectionId"))
            Else
                ' criteria is inserted as raw SQL text, so it must be a complete boolean
                ' expression; no parameters it might name are bound here. Example: the full text
                ' becomes "update x_BillCollection set Remarks = @Remarks where AccountId = 12".
                sql.AppendFormat(" where {0}", criteria)
            End If

            ' Prepend the update statement to the set and where clauses.
            sql.Insert(0, "update x_BillCollection set ")

            'Creates A Sql String Command
            cmd = db.GetSqlStringCommand(sql.ToString())

            ' Parameters are added under the same conditions as the SET entries, so every
            ' placeholder has a value; a change to one block needs the matching change in the
            ' other. For numbers and dates, the type's MinValue is sent as DBNull, which is how a
            ' caller clears a column. Example: DemandDraftId = Int32.MinValue sets the column to
            ' NULL, while DemandDraftId = Nothing leaves it as is.
            If x_billcollection.DemandDraftId IsNot Nothing Then
                If (x_billcollection.DemandDraftId.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("DemandDraftId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DemandDraftId"), DbType.Int32, x_billcollection.DemandDraftId)
                End If
            End If
            If x_billcollection.BillNo IsNot Nothing Then
                If (x_billcollection.BillNo.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("BillNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("BillNo"), DbType.Int32, x_billcollection.BillNo)
                End If
            End If
            ' The date sentinel is DateTime.MinValue. Example: RealisationDate set to MinValue
            ' writes NULL, while any real date is written as given.
            If x_billcollection.DateOfReceipt IsNot Nothing Then
                If (x_billcollection.DateOfReceipt.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("DateOfReceipt"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DateOfReceipt"), DbType.DateTime, x_billcollection.DateOfReceipt)
                End If
            End If
            If x_billcollection.InstrumentTypeId IsNot Nothing Then
                If (x_billcollection.InstrumentTypeId.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, x_billcollection.InstrumentTypeId)
                End If
            End If
            If x_billcollection.InstrumentDate IsNot Nothing Then
                If (x_billcollection.InstrumentDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("InstrumentDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InstrumentDate"), DbType.DateTime, x_billcollection.InstrumentDate)
                End If
            End If
            ' Strings have no clearing sentinel: a value is written exactly as given, and Nothing
            ' leaves the column out.
            If x_billcollection.InstrumentNo IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("InstrumentNo"), DbType.String, x_billcollection.InstrumentNo)
            End If
            If x_billcollection.AccountId IsNot Nothing Then
                If (x_billcollection.AccountId.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, x_billcollection.AccountId)
                End If
            End If
            If x_billcollection.SentOn IsNot Nothing Then
                If (x_billcollection.SentOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("SentOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("SentOn"), DbType.DateTime, x_billcollection.SentOn)
                End If
            End If
            If x_billcollection.DrawnBank IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("DrawnBank"), DbType.String, x_billcollection.DrawnBank)
            End If
            If x_billcollection.CollectingBank IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("CollectingBank"), DbType.String, x_billcollection.CollectingBank)
            End If
            If x_billcollection.Place IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Place"), DbType.String, x_billcollection.Place)
            End If
            ' Decimal.MinValue is the clear-to-NULL sentinel for amounts. Any other value,
            ' including 0, is written.
            If x_billcollection.Amount IsNot Nothing Then
                If (x_billcollection.Amount.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, x_billcollection.Amount)
                End If
            End If
            If x_billcollection.RealisedAmount IsNot Nothing Then
                If (x_billcollection.RealisedAmount.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("RealisedAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("RealisedAmount"), DbType.Decimal, x_billcollection.RealisedAmount)
                End If
            End If
            If x_billcollection.Postage IsNot Nothing Then
                If (x_billcollection.Postage.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("Postage"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("Postage"), DbType.Decimal, x_billcollection.Postage)
                End If
            End If
            If x_billcollection.OurCommission IsNot Nothing Then
                If (x_billcollection.OurCommission.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("OurCommission"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OurCommission"), DbType.Decimal, x_billcollection.OurCommission)
                End If
            End If
            If x_billcollection.ServiceCharges IsNot Nothing Then
                If (x_billcollection.ServiceCharges.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ServiceCharges"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ServiceCharges"), DbType.Decimal, x_billcollection.ServiceCharges)
                End If
            End If
            If x_billcollection.OtherCharges IsNot Nothing Then
                If (x_billcollection.OtherCharges.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("OtherCharges"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OtherCharges"), DbType.Decimal, x_billcollection.OtherCharges)
                End If
            End If
            ' Boolean flags have no sentinel either: True or False is written, and Nothing leaves
            ' the column alone.
            If x_billcollection.IsRealised IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsRealised"), DbType.Boolean, x_billcollection.IsRealised)
            End If
            If x_billcollection.RealisationDate IsNot Nothing Then
                If (x_billcollection.RealisationDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("RealisationDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("RealisationDate"), DbType.DateTime, x_billcollection.RealisationDate)
                End If
            End If
            If x_billcollection.IsReturned IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsReturned"), DbType.Boolean, x_billcollection.IsReturned)
            End If
            If x_billcollection.ReturnDate IsNot Nothing Then
                If (x_billcollection.ReturnDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ReturnDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ReturnDate"), DbType.DateTime, x_billcollection.ReturnDate)
                End If
            End If
            If x_billcollection.ReturnCode IsNot Nothing Then
                If (x_billcollection.ReturnCode.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ReturnCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ReturnCode"), DbType.Int32, x_billcollection.ReturnCode)
                End If
            End If
            If x_billcollection.PassFlag IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("PassFlag"), DbType.Boolean, x_billcollection.PassFlag)
            End If
            If x_billcollection.IBCOBCFlag IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IBCOBCFlag"), DbType.Boolean, x_billcollection.IBCOBCFlag)
            End If
            If x_billcollection.DebitAccountId IsNot Nothing Then
                If (x_billcollection.DebitAccountId.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("DebitAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DebitAccountId"), DbType.Int32, x_billcollection.DebitAccountId)
                End If
            End If
            If x_billcollection.Remarks IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, x_billcollection.Remarks)
            End If
            If x_billcollection.CreatedBy IsNot Nothing Then
                If (x_billcollection.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_billcollection.CreatedBy)
                End If
            End If
            If x_billcollection.CreatedOn IsNot Nothing Then
                If (x_billcollection.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_billcollection.CreatedOn)
                End If
            End If
            If x_billcollection.LastModifiedBy IsNot Nothing Then
                If (x_billcollection.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_billcollection.LastModifiedBy)
                End If
            End If
            If x_billcollection.LastModifiedOn IsNot Nothing Then
                If (x_billcollection.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_billcollection.LastModifiedOn)
                End If
            End If

            ' Matches the WHERE choice above. BillCollectionId is read from the object, so for key
            ' updates the object must carry the key of the target row.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BillCollectionId"), DbType.Int32, x_billcollection.BillCollectionId)
            End If

            'ExecuteNonQuery
            Try
                ' ExecuteNonQuery returns the number of rows the statement changed. A result of 0
                ' means no row had that key or met the criteria.
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when no transaction was given.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#End Region

#Region " Delete Overloads "

#Region " public int Delete( x_BillCollection x_billcollection ) "

        ''' <summary>
        ''' Deletes a record from the x_BillCollection table by its primary key.
        ''' </summary>
        ''' <param name="x_billcollection">x_BillCollection object.</param>
        Public Shared Function Delete(ByVal x_billcollection As x_BillCollection) As Integer
            ' Deletes the row whose key is x_billcollection.BillCollectionId, with no transaction
            ' and the default connection, and returns the number of rows removed.
            Return Delete(x_billcollection, Nothing, Nothing, String.Empty)
        End Function

#End Region

#Region " public int Delete(x_BillCollection x_billcollection, DbTransaction transaction) "

        ''' <summary>
        ''' Deletes a record from the x_BillCollection table by its primary key.
        ''' </summary>
        ''' <param name="x_billcollection">x_BillCollection object.</param>
        Public Shared Function Delete(ByVal x_billcollection As x_BillCollection, transaction As DbTransaction) As Integer
            ' Key delete inside the caller's transaction, or standalone if the transaction is
            ' Nothing.
            Return Delete(x_billcollection, Nothing, transaction, String.Empty)
        End Function


#End Region

#Region " public int Delete(x_BillCollection x_billcollection, DbTransaction transaction, string connectionStringName) "

        ''' <summary>
        ''' Deletes a record from the x_BillCollection table by its primary key.
        ''' </summary>
        ''' <param name="x_billcollection">x_BillCollection object.</param>
        Public Shared Function Delete(ByVal x_billcollection As x_BillCollection, transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key delete with both a transaction and a named connection.
            Return Delete(x_billcollection, Nothing, transaction, connectionStringName)
        End Function

#End Region

#Region " public int Delete( string criteria ) "

        ''' <summary>
        ''' Deletes the records from the x_BillCollection table that match a filter criteria.
        ''' </summary>
        ''' <param name="criteria">A filter criteria.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' Passes Nothing for the object, so criteria must be non-empty. An empty criteria
            ' switches to key mode and reads BillCollectionId from the Nothing object, which
            ' throws NullReferenceException.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

#End Region

#Region " public int Delete(string criteria, string connectionStringName) "

        ''' <summary>
        ''' Deletes the records from the x_BillCollection table that match a filter criteria.
        ''' </summary>
        ''' <param name="criteria">A filter criteria.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Filter delete on a named connection; the same non-empty requirement on criteria
            ' applies.
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

#End Region

#Region " public int Delete(string criteria, DbTransaction transaction) "

        ''' <summary>
        ''' Deletes the records from the x_BillCollection table that match a filter criteria.
        ''' </summary>
        ''' <param name="criteria">The criteria to delete the record on.</param>
        ''' <param name="transaction">A Configured DbTransaction object.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Filter delete inside a transaction on the default connection.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

#End Region

#Region " public int Delete(x_BillCollection x_billcollection, string criteria, DbTransaction transaction, string connectionStringName) "

        ''' <summary>
        ''' All Delete overloads end here. Either x_billcollection or criteria drives the WHERE
        ''' clause: empty criteria means delete by the object's key. Otherwise criteria is used and
        ''' the object is not read.
        ''' </summary>
        Public Shared Function Delete(ByVal x_billcollection As x_BillCollection, ByVal criteria As String, transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            'Creates A Database Instance
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            cmd = Nothing
            Dim sql As New StringBuilder

            ' AppendFormat with no placeholders acts like Append here.
            sql.AppendFormat("delete from x_BillCollection")

            ' Both branches add a WHERE clause. A delete never lacks a filter, though criteria
            ' text that matches every row still empties the table.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where BillCollectionId =  {0}", db.BuildParameterName("BillCollectionId"))
            Else
                ' criteria goes in as raw SQL, e.g. "IsReturned = 1" gives "delete from
                ' x_BillCollection where IsReturned = 1".
                sql.AppendFormat(" where {0}", criteria)
            End If

            'Creates A Sql String Command
            cmd = db.GetSqlStringCommand(sql.ToString())

            ' The key parameter is bound only in key mode, mirroring the WHERE choice above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BillCollectionId"), DbType.Int32, x_billcollection.BillCollectionId)
            End If

            'ExecuteNonQuery
            Try
                ' Returns the number of rows deleted, or 0 when nothing matched.
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Connection cleanup follows the same ownership rule as Insert and Update.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#End Region

#Region " Select Overloads "

#Region " public List<x_BillCollection> Retrieve(string criteria, string connectionStringName) "

        ''' <summary>
        ''' Retrieves a List of x_BillCollection objects from the x_BillCollection table by a value.
        ''' </summary>
        ''' <param name="criteria">Criteria to return in the collection.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <returns>A List collection of x_BillCollection objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_BillCollection)
            'Creates A Database Instance
            Dim db As Database

            'Set Default Query To Return All Records
            Dim sql As String = "select * from x_BillCollection"
            ' Empty or Nothing criteria returns the whole table. Otherwise criteria is appended as
            ' raw SQL after WHERE: e.g. "AccountId = 12" gives "select * from x_BillCollection
            ' where AccountId = 12".
            If Not String.IsNullOrEmpty(criteria) Then
                sql = sql & " where " & criteria
            End If

            ' Same connection fallback as the write methods: an empty name means
            ' ConfigManager.ConnectionStringName.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' Starts as Nothing so the Finally block can tell whether ExecuteReader got as far as
            ' returning a reader.
            Dim dataReader As DbDataReader = Nothing

            Try
                ' Runs the text directly with no parameters. The reader stays open until BuildList
                ' has consumed it.
                dataReader = db.ExecuteReader(CommandType.Text, sql)
                ' BuildList reads every row before Return completes, so closing the reader in
                ' Finally afterwards does not cut the list short.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' Closing here runs on success and on failure, and is skipped when the reader was
                ' never created or is already closed.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

#End Region

#Region " public List<x_BillCollection> Retrieve() "

        ''' <summary>
        ''' Retrieves a List of x_BillCollection objects from the x_BillCollection table.
        ''' </summary>
        ''' <returns>A List of x_BillCollection objects.</returns>
        Public Shared Function Retrieve() As List(Of x_BillCollection)
            ' No filter and the default connection: returns every row in the table.
            Return Retrieve(String.Empty, String.Empty)
        End Function

#End Region

#Region " public List<x_BillCollection> Retrieve( string criteria ) "

        ''' <summary>
        ''' Retrieves a List of x_BillCollection objects from the x_BillCollection table by a value.
        ''' </summary>
        ''' <param name="criteria">Criteria to return in the collection.</param>
        ''' <returns>A collection of x_BillCollection objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_BillCollection)
            ' Filtered read on the default connection.
            Return Retrieve(criteria, String.Empty)
        End Function

#End Region

#Region " public x_BillCollection RetrieveByKey( int billcollectionid, string connectionStringName ) "

        ''' <summary>
        ''' Retrieves a single x_BillCollection object from the x_BillCollection table by its primary key.
        ''' </summary>
        ''' <param name="billcollectionid">BillCollectionId to search by.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <returns>A unique x_BillCollection object.</returns>
        Public Shared Function RetrieveByKey(ByVal billcollectionid As Int32, ByVal connectionStringName As String) As x_BillCollection
            ' The key is formatted into the criteria text; e.g. billcollectionid = 42 gives
            ' "BillCollectionId = 42". Because the key is an Int32, the text is always a plain
            ' integer literal.
            Dim x_billcollectionList As List(Of x_BillCollection) = Retrieve(String.Format("BillCollectionId = {0}", billcollectionid), connectionStringName)
            ' No matching row returns Nothing rather than throwing, so callers must test the
            ' result.
            If x_billcollectionList.Count = 0 Then
                Return Nothing
            End If
            ' Only the first row is used; any further matching rows are ignored.
            Return x_billcollectionList(0)
        End Function

#End Region
 
#Region " public x_BillCollection RetrieveByKey( int billcollectionid ) "

        ''' <summary>
        ''' Retrieves a single x_BillCollection object from the x_BillCollection table by its primary key.
        ''' </summary>
        ''' <param name="billcollectionid">BillCollectionId to search by.</param>
        ''' <returns>A unique x_BillCollection object.</returns>
        Public Shared Function RetrieveByKey(ByVal billcollectionid As Int32) As x_BillCollection
            ' Key lookup on the default connection; returns Nothing when the key is absent.
            Dim x_billcollection As x_BillCollection = RetrieveByKey(billcollectionid, String.Empty)
            Return x_billcollection
        End Function

#End Region

#End Region

#Region " Build List From DataReader "

#Region " private List<x_BillCollection> BuildList( DbDataReader dataReader ) "

        ''' <summary>
        ''' Turns each reader row into a new x_BillCollection, in the order the query returned them.
        ''' An empty result gives an empty list, never Nothing. Columns are looked up by name, so
        ''' every column read here must be present in the result set.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_BillCollection)
            Dim x_billcollectionList As New List(Of x_BillCollection)
            Dim x_billcollection As x_BillCollection

            'Loop Records In Data Reader And Create Object To Fill
            While dataReader.Read()
                ' A fresh object per row, so no values carry over from the previous row.
                x_billcollection = New x_BillCollection()
                ' A NULL column leaves the property at the value a new x_BillCollection starts
                ' with. Each non-NULL value is converted with CType to the property's type.
                If Not IsDBNull(dataReader("BillCollectionId")) Then x_billcollection.BillCollectionId = CType(dataReader("BillCollectionId"), Int32)
                If Not IsDBNull(dataReader("DemandDraftId")) Then x_billcollection.DemandDraftId = CType(dataReader("DemandDraftId"), Int32)
                If Not IsDBNull(dataReader("BillNo")) Then x_billcollection.BillNo = CType(dataReader("BillNo"), Int32)
                If Not IsDBNull(dataReader("DateOfReceipt")) Then x_billcollection.DateOfReceipt = CType(dataReader("DateOfReceipt"), DateTime)
                If Not IsDBNull(dataReader("InstrumentTypeId")) Then x_billcollection.InstrumentTypeId = CType(dataReader("InstrumentTypeId"), Int32)
                If Not IsDBNull(dataReader("InstrumentDate")) Then x_billcollection.InstrumentDate = CType(dataReader("InstrumentDate"), DateTime)
                If Not IsDBNull(dataReader("InstrumentNo")) Then x_billcollection.InstrumentNo = CType(dataReader("InstrumentNo"), String)
                If Not IsDBNull(dataReader("AccountId")) Then x_billcollection.AccountId = CType(dataReader("AccountId"), Int32)
                If Not IsDBNull(dataReader("SentOn")) Then x_billcollection.SentOn = CType(dataReader("SentOn"), DateTime)
                If Not IsDBNull(dataReader("DrawnBank")) Then x_billcollection.DrawnBank = CType(dataReader("DrawnBank"), String)
                If Not IsDBNull(dataReader("CollectingBank")) Then x_billcollection.CollectingBank = CType(dataReader("CollectingBank"), String)
                If Not IsDBNull(dataReader("Place")) Then x_billcollection.Place = CType(dataReader("Place"), String)
                If Not IsDBNull(dataReader("Amount")) Then x_billcollection.Amount = CType(dataReader("Amount"), Decimal)
                If Not IsDBNull(dataReader("RealisedAmount")) Then x_billcollection.RealisedAmount = CType(dataReader("RealisedAmount"), Decimal)
                If Not IsDBNull(dataReader("Postage")) Then x_billcollection.Postage = CType(dataReader("Postage"), Decimal)
                If Not IsDBNull(dataReader("OurCommission")) Then x_billcollection.OurCommission = CType(dataReader("OurCommission"), Decimal)
                If Not IsDBNull(dataReader("ServiceCharges")) Then x_billcollection.ServiceCharges = CType(dataReader("ServiceCharges"), Decimal)
                If Not IsDBNull(dataReader("OtherCharges")) Then x_billcollection.OtherCharges = CType(dataReader("OtherCharges"), Decimal)
                If Not IsDBNull(dataReader("IsRealised")) Then x_billcollection.IsRealised = CType(dataReader("IsRealised"), Boolean)
                If Not IsDBNull(dataReader("RealisationDate")) Then x_billcollection.RealisationDate = CType(dataReader("RealisationDate"), DateTime)
                If Not IsDBNull(dataReader("IsReturned")) Then x_billcollection.IsReturned = CType(dataReader("IsReturned"), Boolean)
                If Not IsDBNull(dataReader("ReturnDate")) Then x_billcollection.ReturnDate = CType(dataReader("ReturnDate"), DateTime)
                If Not IsDBNull(dataReader("ReturnCode")) Then x_billcollection.ReturnCode = CType(dataReader("ReturnCode"), Int32)
                If Not IsDBNull(dataReader("PassFlag")) Then x_billcollection.PassFlag = CType(dataReader("PassFlag"), Boolean)
                If Not IsDBNull(dataReader("IBCOBCFlag")) Then x_billcollection.IBCOBCFlag = CType(dataReader("IBCOBCFlag"), Boolean)
                If Not IsDBNull(dataReader("DebitAccountId")) Then x_billcollection.DebitAccountId = CType(dataReader("DebitAccountId"), Int32)
                If Not IsDBNull(dataReader("Remarks")) Then x_billcollection.Remarks = CType(dataReader("Remarks"), String)
                If Not IsDBNull(dataReader("CreatedBy")) Then x_billcollection.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                If Not IsDBNull(dataReader("CreatedOn")) Then x_billcollection.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("LastModifiedBy")) Then x_billcollection.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                If Not IsDBNull(dataReader("LastModifiedOn")) Then x_billcollection.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                ' The object is added only after every column has been copied into it.
                x_billcollectionList.Add(x_billcollection)
            End While
            Return x_billcollectionList
        End Function

#End Region

#End Region

#Region " ToListOfObjects "

#Region " public static List<x_BillCollection> ToListOfObjects( DataTable dt ) "

        ''' <summary>
        ''' Fills objects from a DataTable by reflection instead of fixed column names: each public
        ''' property of x_BillCollection is set from the column of the same name. Every property
        ''' therefore needs a matching column, and that column's values must be assignable to the
        ''' property.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_BillCollection)
            ' A table with no rows returns Nothing, not an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim x_billcollectionList As New List(Of x_BillCollection)
            ' This first instance exists only to obtain the property list. It is replaced by a new
            ' object for every row.
            Dim x_billcollection As New x_BillCollection
            ' The PropertyInfo array is fetched once and reused for every row.
            Dim x_billcollectionPropertyInfo() As Reflection.PropertyInfo = x_billcollection.GetType().GetProperties()
            Dim dr As DataRow

            'Loop Records In DataTable And Create Object To Fill
            For iCtr As Int32 = 0 To dt.Rows.Count - 1
                ' Rows are visited in table order, so the list keeps the table's row order.
                dr = dt.Rows(iCtr)
                x_billcollection = New x_BillCollection()
                ' For each property, the row's value in the same-named column is copied. A table
                ' missing one of those columns makes the DataRow indexer throw ArgumentException.
                For Each p As Reflection.PropertyInfo In x_billcollectionPropertyInfo
                    ' DBNull is turned into Nothing, which leaves a Nullable property empty.
                    ' Non-null values are assigned as stored, with no conversion, so SetValue
                    ' throws if the column's type differs from the property's underlying type.
                    If (dr(p.Name) Is DBNull.Value) Then
                        p.SetValue(x_billcollection, Nothing, Nothing)
                    Else
                        p.SetValue(x_billcollection, dr(p.Name), Nothing)
                    End If
                Next
                x_billcollectionList.Add(x_billcollection)
            Next

            x_billcollection = Nothing
            x_billcollectionPropertyInfo = Nothing
            Return x_billcollectionList
        End Function

#End Region

#Region " public static DataTable ToDataTable(List<x_BillCollection> x_billcollectionList ) "

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per list item, the
        ''' reverse of ToListOfObjects. Property types are taken from the first item's runtime type.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_billcollectionList As List(Of x_BillCollection)) As DataTable
            ' return no table if there are no x_billcollection objects in the list
            If x_billcollectionList.Count = 0 Then
                ' An empty list gives Nothing instead of a table with no rows.
                Return Nothing
            End If

            ' fetch the public properties of the x_BillCollection objects
            Dim x_billcollectionPropertyInfo() As Reflection.PropertyInfo = x_billcollectionList(0).GetType().GetProperties()
            ' the table that will hold the x_billcollection objects
            Dim dt As New DataTable()
            ' holds the value of each x_billcollection object's property
            Dim dr As DataRow

            ' create the table structure
            For i As Int32 = 0 To x_billcollectionPropertyInfo.Length - 1
                ' DataColumn does not accept Nullable(Of T), so for generic property types the
                ' column is typed with the type argument instead.
                If x_billcollectionPropertyInfo(i).PropertyType.IsGenericType Then
                    ' The type argument is cut out of the type's name.
                    ' "System.Nullable`1[System.Int32]" becomes "[System.Int32]" after Substring
                    ' at the first '[', then "System.Int32" once the brackets are removed. GetType
                    ' is called with throwOnError False and ignoreCase True, and plain names
                    ' resolve only for mscorlib or calling-assembly types, which covers Int32,
                    ' Decimal, DateTime and Boolean.
                    dt.Columns.Add(New DataColumn(x_billcollectionPropertyInfo(i).Name, Type.GetType(x_billcollectionPropertyInfo(i).PropertyType.ToString().Substring(x_billcollectionPropertyInfo(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic properties such as String keep their own type as the column
                    ' type.
                    dt.Columns.Add(New DataColumn(x_billcollectionPropertyInfo(i).Name, x_billcollectionPropertyInfo(i).PropertyType))
                End If
            Next

            ' iterate the list of x_billcollection objects and add each object to our table
            For iCtr As Int32 = 0 To x_billcollectionList.Count - 1
                Dim x_billcollection As x_BillCollection = x_billcollectionList(iCtr)
                ' NewRow returns a row with the table's schema that is not yet in the table. It is
                ' added after all its fields are filled.
                dr = dt.NewRow()
                For iCtr2 As Int32 = 0 To x_billcollectionPropertyInfo.Length - 1
                    ' Nothing, including an empty Nullable, becomes DBNull in the row; anything
                    ' else is stored as the getter returns it. Example: Amount = Nothing gives
                    ' DBNull, while Amount = 250 gives 250 in the Decimal column.
                    If x_billcollectionPropertyInfo(iCtr2).GetValue(x_billcollection, Nothing) Is Nothing Then
                        dr(x_billcollectionPropertyInfo(iCtr2).Name) = DBNull.Value
                    Else
                        dr(x_billcollectionPropertyInfo(iCtr2).Name) = x_billcollectionPropertyInfo(iCtr2).GetValue(x_billcollection, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i of the table is item i of the list.
                dt.Rows.Add(dr)
            Next

            dr = Nothing
            x_billcollectionPropertyInfo = Nothing
            ' The returned table's column names equal the property names, which is the layout
            ' ToListOfObjects reads.
            Return dt
        End Function

#End Region

#End Region

    End Class

End Namespace
