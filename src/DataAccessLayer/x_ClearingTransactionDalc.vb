#Region " Namespaces "

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer


''' <summary>
''' DAL class for DAL table x_ClearingTransaction.
''' </summary>
Public Class x_ClearingTransactionDalc

#Region "Insert Methods "

    ''' <summary>
    ''' This method is used to insert record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be inserted.</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub Insert(ByVal x_clearingtransaction As x_ClearingTransaction)

        Dim ClearingTransactionId As Integer = 0
        Insert(x_clearingtransaction, Nothing, String.Empty, ClearingTransactionId)

    End Sub

    ''' <summary>
    ''' This method is used to insert record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be inserted.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub Insert(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal connectionStringName As String)

        Dim ClearingTransactionId As Integer = 0
        Insert(x_clearingtransaction, Nothing, connectionStringName, ClearingTransactionId)

    End Sub

    ''' <summary>
    ''' This method is used to insert record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be inserted.</param>
    ''' <param name="ClearingTransactionId">Value in this parameter will be updated, after the new record is inserted in the table.</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub Insert(ByVal x_clearingtransaction As x_ClearingTransaction, ByRef ClearingTransactionId As Integer)

        Insert(x_clearingtransaction, Nothing, String.Empty, ClearingTransactionId)

    End Sub

    ''' <summary>
    ''' This method is used to insert record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be inserted.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <param name="ClearingTransactionId">Value in this parameter will be updated, after the new record is inserted in the table.</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub Insert(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal connectionStringName As String, ByRef ClearingTransactionId As Integer)

        Insert(x_clearingtransaction, Nothing, connectionStringName, ClearingTransactionId)

    End Sub

    ''' <summary>
    ''' This method is used to insert record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be inserted.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <param name="ClearingTransactionId">Value in this parameter will be updated, after the new record is inserted in the table.</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub Insert(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal transaction As DbTransaction, ByRef ClearingTransactionId As Integer)

        Insert(x_clearingtransaction, transaction, String.Empty, ClearingTransactionId)

    End Sub

    ''' <summary>
    ''' This method is used to insert record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be inserted.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub Insert(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim ClearingTransactionId As Integer = 0
        Insert(x_clearingtransaction, transaction, connectionStringName, ClearingTransactionId)

    End Sub

    ''' <summary>
    ''' This method is used to insert a record in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be inserted.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub Insert(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal transaction As DbTransaction)

        Dim ClearingTransactionId As Integer = 0
        Insert(x_clearingtransaction, transaction, String.Empty, ClearingTransactionId)

    End Sub

    ''' <summary>
    ''' This method is used to insert a record in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be inserted.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <param name="ClearingTransactionId">Value in this parameter will be updated, after the new record is inserted in the table.</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub Insert(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ClearingTransactionId As Integer)

        Dim dbInstance As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim insertCommand As String = "insert into x_ClearingTransaction(" + _
        "[ClearingLotId], [ClearingScrollNumber], [TransactionId], [AccountHeadId], [AccountId], [BankListId], [BranchListId], [Remarks], [InstrumentTypeId], [InstrumentNumber], [InstrumentDate], [Amount], [IsCleared], [IsReturned], [EnteredBy], [PassedBy], [ClearedOrReturnedOrRevertedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [TransactionDate], [MicrCodeId]" + _
        ") values( " + _
        "{0}" + _
        ",{1}" + _
        ",{2}" + _
        ",{3}" + _
        ",{4}" + _
        ",{5}" + _
        ",{6}" + _
        ",{7}" + _
        ",{8}" + _
        ",{9}" + _
        ",{10}" + _
        ",{11}" + _
        ",{12}" + _
        ",{13}" + _
        ",{14}" + _
        ",{15}" + _
        ",{16}" + _
        ",{17}" + _
        ",{18}" + _
        ",{19}" + _
        ",{20}" + _
        ",{21}" + _
        ",{22}" + _
        ")"

        insertCommand += " select scope_identity()"

        insertCommand = String.Format(insertCommand, _
        dbInstance.BuildParameterName("ClearingLotId"), _
        dbInstance.BuildParameterName("ClearingScrollNumber"), _
        dbInstance.BuildParameterName("TransactionId"), _
        dbInstance.BuildParameterName("AccountHeadId"), _
        dbInstance.BuildParameterName("AccountId"), _
        dbInstance.BuildParameterName("BankListId"), _
        dbInstance.BuildParameterName("BranchListId"), _
        dbInstance.BuildParameterName("Remarks"), _
        dbInstance.BuildParameterName("InstrumentTypeId"), _
        dbInstance.BuildParameterName("InstrumentNumber"), _
        dbInstance.BuildParameterName("InstrumentDate"), _
        dbInstance.BuildParameterName("Amount"), _
        dbInstance.BuildParameterName("IsCleared"), _
        dbInstance.BuildParameterName("IsReturned"), _
        dbInstance.BuildParameterName("EnteredBy"), _
        dbInstance.BuildParameterName("PassedBy"), _
        dbInstance.BuildParameterName("ClearedOrReturnedOrRevertedBy"), _
        dbInstance.BuildParameterName("CreatedBy"), _
        dbInstance.BuildParameterName("CreatedOn"), _
        dbInstance.BuildParameterName("LastModifiedBy"), _
        dbInstance.BuildParameterName("LastModifiedOn"), _
        dbInstance.BuildParameterName("TransactionDate"), _
        dbInstance.BuildParameterName("MicrCodeId"))

        dbCommand = dbInstance.GetSqlStringCommand(insertCommand)

        Dim objectValue As Object

        If (x_clearingtransaction.ClearingLotId.HasValue) Then
            objectValue = x_clearingtransaction.ClearingLotId
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearingLotId"), DbType.Int32, objectValue)

        If (x_clearingtransaction.ClearingScrollNumber.HasValue) Then
            objectValue = x_clearingtransaction.ClearingScrollNumber
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearingScrollNumber"), DbType.Int32, objectValue)

        If (x_clearingtransaction.TransactionId.HasValue) Then
            objectValue = x_clearingtransaction.TransactionId
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("TransactionId"), DbType.Int32, objectValue)

        If (x_clearingtransaction.AccountHeadId.HasValue) Then
            objectValue = x_clearingtransaction.AccountHeadId
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("AccountHeadId"), DbType.Int32, objectValue)

        If (x_clearingtransaction.AccountId.HasValue) Then
            objectValue = x_clearingtransaction.AccountId
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("AccountId"), DbType.Int32, objectValue)

        If (x_clearingtransaction.BankListId.HasValue) Then
            objectValue = x_clearingtransaction.BankListId
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("BankListId"), DbType.Int32, objectValue)

        If (x_clearingtransaction.BranchListId.HasValue) Then
            objectValue = x_clearingtransaction.BranchListId
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("BranchListId"), DbType.Int32, objectValue)

        If (x_clearingtransaction.Remarks IsNot Nothing) Then
            objectValue = x_clearingtransaction.Remarks
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("Remarks"), DbType.String, objectValue)

        If (x_clearingtransaction.InstrumentTypeId.HasValue) Then
            objectValue = x_clearingtransaction.InstrumentTypeId
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("InstrumentTypeId"), DbType.Int32, objectValue)

        If (x_clearingtransaction.InstrumentNumber IsNot Nothing) Then
            objectValue = x_clearingtransaction.InstrumentNumber
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("InstrumentNumber"), DbType.String, objectValue)

        If (x_clearingtransaction.InstrumentDate.HasValue AndAlso x_clearingtransaction.InstrumentDate.Value <> DateTime.MinValue) Then
            objectValue = x_clearingtransaction.InstrumentDate
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("InstrumentDate"), DbType.DateTime, objectValue)

        If (x_clearingtransaction.Amount.HasValue) Then
            objectValue = x_clearingtransaction.Amount
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("Amount"), DbType.Decimal, objectValue)

        If (x_clearingtransaction.IsCleared.HasValue) Then
            objectValue = x_clearingtransaction.IsCleared
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("IsCleared"), DbType.Boolean, objectValue)

        If (x_clearingtransaction.IsReturned.HasValue) Then
            objectValue = x_clearingtransaction.IsReturned
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("IsReturned"), DbType.Boolean, objectValue)

        If (x_clearingtransaction.EnteredBy.HasValue) Then
            objectValue = x_clearingtransaction.EnteredBy
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("EnteredBy"), DbType.Int32, objectValue)

        If (x_clearingtransaction.PassedBy.HasValue) Then
            objectValue = x_clearingtransaction.PassedBy
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("PassedBy"), DbType.Int32, objectValue)

        If (x_clearingtransaction.ClearedOrReturnedOrRevertedBy.HasValue) Then
            objectValue = x_clearingtransaction.ClearedOrReturnedOrRevertedBy
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearedOrReturnedOrRevertedBy"), DbType.Int32, objectValue)

        If (x_clearingtransaction.CreatedBy.HasValue) Then
            objectValue = x_clearingtransaction.CreatedBy
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

        If (x_clearingtransaction.CreatedOn.HasValue AndAlso x_clearingtransaction.CreatedOn.Value <> DateTime.MinValue) Then
            objectValue = x_clearingtransaction.CreatedOn
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

        If (x_clearingtransaction.LastModifiedBy.HasValue) Then
            objectValue = x_clearingtransaction.LastModifiedBy
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

        If (x_clearingtransaction.LastModifiedOn.HasValue AndAlso x_clearingtransaction.LastModifiedOn.Value <> DateTime.MinValue) Then
            objectValue = x_clearingtransaction.LastModifiedOn
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

        If (x_clearingtransaction.TransactionDate.HasValue AndAlso x_clearingtransaction.TransactionDate.Value <> DateTime.MinValue) Then
            objectValue = x_clearingtransaction.TransactionDate
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("TransactionDate"), DbType.DateTime, objectValue)

        If (x_clearingtransaction.MicrCodeId.HasValue) Then
            objectValue = x_clearingtransaction.MicrCodeId
        Else
            objectValue = DBNull.Value
        End If
        dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("MicrCodeId"), DbType.Int32, objectValue)

        Try
            If transaction Is Nothing Then
                ClearingTransactionId = CInt(dbInstance.ExecuteScalar(dbCommand))
            Else
                ClearingTransactionId = CInt(dbInstance.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Methods "

    ''' <summary>
    ''' This method is used to updated a record in table x_ClearingTransaction for the primary key field(s).
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be updated.</param>
    ''' <returns>An integer depicting the number of records updated in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Update(ByVal x_clearingtransaction As x_ClearingTransaction) As Integer

        Return Update(x_clearingtransaction, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to updated a record in table x_ClearingTransaction for the primary key field(s).
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be updated.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <returns>An integer depicting the number of records updated in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Update(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal transaction As DbTransaction) As Integer

        Return Update(x_clearingtransaction, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to updated a record in table x_ClearingTransaction for the primary key field(s).
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be updated.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <returns>An integer depicting the number of records updated in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Update(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(x_clearingtransaction, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' This method is used to updated record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be updated.</param>
    ''' <param name="criteria">Condition expression for records to be updated.</param>
    ''' <returns>An integer depicting the number of records updated in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Update(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal criteria As String) As Integer

        Return Update(x_clearingtransaction, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to updated record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be updated.</param>
    ''' <param name="criteria">Condition expression for records to be updated.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <returns>An integer depicting the number of records updated in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Update(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(x_clearingtransaction, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' This method is used to updated record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be updated.</param>
    ''' <param name="criteria">Condition expression for records to be updated.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <returns>An integer depicting the number of records updated in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Update(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(x_clearingtransaction, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to updated record(s) in table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be updated.</param>
    ''' <param name="criteria">Condition expression for records to be updated.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <returns>An integer depicting the number of records updated in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Update(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim dbInstance As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'The part for SET (field = value) of update statement
        Dim dbCommand As DbCommand
        Dim setClause As New StringBuilder()

        If (x_clearingtransaction.ClearingLotId.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("ClearingLotId = {0}", dbInstance.BuildParameterName("ClearingLotId"))
        End If

        If (x_clearingtransaction.ClearingScrollNumber.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("ClearingScrollNumber = {0}", dbInstance.BuildParameterName("ClearingScrollNumber"))
        End If

        If (x_clearingtransaction.TransactionId.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("TransactionId = {0}", dbInstance.BuildParameterName("TransactionId"))
        End If

        If (x_clearingtransaction.AccountHeadId.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("AccountHeadId = {0}", dbInstance.BuildParameterName("AccountHeadId"))
        End If

        If (x_clearingtransaction.AccountId.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("AccountId = {0}", dbInstance.BuildParameterName("AccountId"))
        End If

        If (x_clearingtransaction.BankListId.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("BankListId = {0}", dbInstance.BuildParameterName("BankListId"))
        End If

        If (x_clearingtransaction.BranchListId.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("BranchListId = {0}", dbInstance.BuildParameterName("BranchListId"))
        End If

        If (x_clearingtransaction.Remarks IsNot Nothing) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("Remarks = {0}", dbInstance.BuildParameterName("Remarks"))
        End If

        If (x_clearingtransaction.InstrumentTypeId.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("InstrumentTypeId = {0}", dbInstance.BuildParameterName("InstrumentTypeId"))
        End If

        If (x_clearingtransaction.InstrumentNumber IsNot Nothing) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("InstrumentNumber = {0}", dbInstance.BuildParameterName("InstrumentNumber"))
        End If

        If (x_clearingtransaction.InstrumentDate.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("InstrumentDate = {0}", dbInstance.BuildParameterName("InstrumentDate"))
        End If

        If (x_clearingtransaction.Amount.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("Amount = {0}", dbInstance.BuildParameterName("Amount"))
        End If

        If (x_clearingtransaction.IsCleared.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("IsCleared = {0}", dbInstance.BuildParameterName("IsCleared"))
        End If

        If (x_clearingtransaction.IsReturned.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("IsReturned = {0}", dbInstance.BuildParameterName("IsReturned"))
        End If

        If (x_clearingtransaction.EnteredBy.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("EnteredBy = {0}", dbInstance.BuildParameterName("EnteredBy"))
        End If

        If (x_clearingtransaction.PassedBy.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("PassedBy = {0}", dbInstance.BuildParameterName("PassedBy"))
        End If

        If (x_clearingtransaction.ClearedOrReturnedOrRevertedBy.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("ClearedOrReturnedOrRevertedBy = {0}", dbInstance.BuildParameterName("ClearedOrReturnedOrRevertedBy"))
        End If

        If (x_clearingtransaction.CreatedBy.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("CreatedBy = {0}", dbInstance.BuildParameterName("CreatedBy"))
        End If

        If (x_clearingtransaction.CreatedOn.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("CreatedOn = {0}", dbInstance.BuildParameterName("CreatedOn"))
        End If

        If (x_clearingtransaction.LastModifiedBy.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("LastModifiedBy = {0}", dbInstance.BuildParameterName("LastModifiedBy"))
        End If

        If (x_clearingtransaction.LastModifiedOn.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("LastModifiedOn = {0}", dbInstance.BuildParameterName("LastModifiedOn"))
        End If

        If (x_clearingtransaction.TransactionDate.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("TransactionDate = {0}", dbInstance.BuildParameterName("TransactionDate"))
        End If

        If (x_clearingtransaction.MicrCodeId.HasValue) Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.AppendFormat("MicrCodeId = {0}", dbInstance.BuildParameterName("MicrCodeId"))
        End If

        If setClause.Length = 0 Then
            Return 0
        End If

        'The part for WHERE (condition) of update statement
        Dim whereClause As New StringBuilder()

        If String.IsNullOrEmpty(criteria) Then
            whereClause.AppendFormat("  where  ClearingTransactionId = {0}", dbInstance.BuildParameterName("ClearingTransactionId"))
        Else
            whereClause.AppendFormat(" where {0}", criteria)
        End If

        Dim updateCommand As New StringBuilder()
        updateCommand.Insert(0, "update x_ClearingTransaction set ")
        updateCommand.AppendFormat("{0}{1}", setClause, whereClause)

        dbCommand = dbInstance.GetSqlStringCommand(updateCommand.ToString())

        'The part for providing the values to set i.e. DbParameters for the SET block
        If (x_clearingtransaction.ClearingLotId.HasValue) Then
            If x_clearingtransaction.ClearingLotId.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearingLotId"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearingLotId"), DbType.Int32, x_clearingtransaction.ClearingLotId)
            End If
        End If

        If (x_clearingtransaction.ClearingScrollNumber.HasValue) Then
            If x_clearingtransaction.ClearingScrollNumber.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearingScrollNumber"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearingScrollNumber"), DbType.Int32, x_clearingtransaction.ClearingScrollNumber)
            End If
        End If

        If (x_clearingtransaction.TransactionId.HasValue) Then
            If x_clearingtransaction.TransactionId.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("TransactionId"), DbType.Int32, x_clearingtransaction.TransactionId)
            End If
        End If

        If (x_clearingtransaction.AccountHeadId.HasValue) Then
            If x_clearingtransaction.AccountHeadId.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("AccountHeadId"), DbType.Int32, x_clearingtransaction.AccountHeadId)
            End If
        End If

        If (x_clearingtransaction.AccountId.HasValue) Then
            If x_clearingtransaction.AccountId.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("AccountId"), DbType.Int32, x_clearingtransaction.AccountId)
            End If
        End If

        If (x_clearingtransaction.BankListId.HasValue) Then
            If x_clearingtransaction.BankListId.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("BankListId"), DbType.Int32, x_clearingtransaction.BankListId)
            End If
        End If

        If (x_clearingtransaction.BranchListId.HasValue) Then
            If x_clearingtransaction.BranchListId.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("BranchListId"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("BranchListId"), DbType.Int32, x_clearingtransaction.BranchListId)
            End If
        End If

        If (x_clearingtransaction.Remarks IsNot Nothing) Then
            dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("Remarks"), DbType.String, x_clearingtransaction.Remarks)
        End If

        If (x_clearingtransaction.InstrumentTypeId.HasValue) Then
            If x_clearingtransaction.InstrumentTypeId.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("InstrumentTypeId"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("InstrumentTypeId"), DbType.Int32, x_clearingtransaction.InstrumentTypeId)
            End If
        End If

        If (x_clearingtransaction.InstrumentNumber IsNot Nothing) Then
            dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("InstrumentNumber"), DbType.String, x_clearingtransaction.InstrumentNumber)
        End If

        If (x_clearingtransaction.InstrumentDate.HasValue) Then
            If x_clearingtransaction.InstrumentDate.Value = DateTime.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("InstrumentDate"), DbType.DateTime, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("InstrumentDate"), DbType.DateTime, x_clearingtransaction.InstrumentDate)
            End If
        End If

        If (x_clearingtransaction.Amount.HasValue) Then
            If x_clearingtransaction.Amount.Value = Decimal.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("Amount"), DbType.Decimal, x_clearingtransaction.Amount)
            End If
        End If

        If (x_clearingtransaction.IsCleared.HasValue) Then
            dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("IsCleared"), DbType.Boolean, x_clearingtransaction.IsCleared)
        End If

        If (x_clearingtransaction.IsReturned.HasValue) Then
            dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("IsReturned"), DbType.Boolean, x_clearingtransaction.IsReturned)
        End If

        If (x_clearingtransaction.EnteredBy.HasValue) Then
            If x_clearingtransaction.EnteredBy.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("EnteredBy"), DbType.Int32, x_clearingtransaction.EnteredBy)
            End If
        End If

        If (x_clearingtransaction.PassedBy.HasValue) Then
            If x_clearingtransaction.PassedBy.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("PassedBy"), DbType.Int32, x_clearingtransaction.PassedBy)
            End If
        End If

        If (x_clearingtransaction.ClearedOrReturnedOrRevertedBy.HasValue) Then
            If x_clearingtransaction.ClearedOrReturnedOrRevertedBy.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearedOrReturnedOrRevertedBy"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearedOrReturnedOrRevertedBy"), DbType.Int32, x_clearingtransaction.ClearedOrReturnedOrRevertedBy)
            End If
        End If

        If (x_clearingtransaction.CreatedBy.HasValue) Then
            If x_clearingtransaction.CreatedBy.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("CreatedBy"), DbType.Int32, x_clearingtransaction.CreatedBy)
            End If
        End If

        If (x_clearingtransaction.CreatedOn.HasValue) Then
            If x_clearingtransaction.CreatedOn.Value = DateTime.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("CreatedOn"), DbType.DateTime, x_clearingtransaction.CreatedOn)
            End If
        End If

        If (x_clearingtransaction.LastModifiedBy.HasValue) Then
            If x_clearingtransaction.LastModifiedBy.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, x_clearingtransaction.LastModifiedBy)
            End If
        End If

        If (x_clearingtransaction.LastModifiedOn.HasValue) Then
            If x_clearingtransaction.LastModifiedOn.Value = DateTime.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_clearingtransaction.LastModifiedOn)
            End If
        End If

        If (x_clearingtransaction.TransactionDate.HasValue) Then
            If x_clearingtransaction.TransactionDate.Value = DateTime.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("TransactionDate"), DbType.DateTime, x_clearingtransaction.TransactionDate)
            End If
        End If

        If (x_clearingtransaction.MicrCodeId.HasValue) Then
            If x_clearingtransaction.MicrCodeId.Value = Int32.MinValue Then
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("MicrCodeId"), DbType.Int32, DBNull.Value)
            Else
                dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("MicrCodeId"), DbType.Int32, x_clearingtransaction.MicrCodeId)
            End If
        End If

        'The part for providing the values for the condition i.e. DbParameters for the WHERE block
        If String.IsNullOrEmpty(criteria) Then
            dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearingTransactionId"), DbType.Int32, x_clearingtransaction.ClearingTransactionId)
        End If

        Try
            If transaction Is Nothing Then
                Return dbInstance.ExecuteNonQuery(dbCommand)
            Else
                Return dbInstance.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods "

    ''' <summary>
    ''' This method is used to delete a record in table x_ClearingTransaction for the primary key field(s).
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be delete.</param>
    ''' <returns>An integer depicting the number of records deleted in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Delete(ByVal x_clearingtransaction As x_ClearingTransaction) As Integer

        Return Delete(x_clearingtransaction, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to delete a record in table x_ClearingTransaction for the primary key field(s).
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be delete.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <returns>An integer depicting the number of records deleted in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Delete(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal transaction As DbTransaction) As Integer

        Return Delete(x_clearingtransaction, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to delete a record in table x_ClearingTransaction for the primary key field(s).
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be delete.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <returns>An integer depicting the number of records deleted in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Delete(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(x_clearingtransaction, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' This method is used to delete record(s) from table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="criteria">Condition expression for records to be updated.</param>
    ''' <returns>An integer depicting the number of records deleted in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to delete record(s) from table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="criteria">Condition expression for records to be updated.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <returns>An integer depicting the number of records deleted in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' This method is used to delete record(s) from table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="criteria">Condition expression for records to be deleted.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <returns>An integer depicting the number of records deleted in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to delete record(s) from table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="x_clearingtransaction">Instance of x_ClearingTransaction class to be delete.</param>
    ''' <param name="criteria">Condition expression for records to be updated.</param>
    ''' <param name="transaction">Database transaction object.</param>
    ''' <returns>An integer depicting the number of records deleted in the database table.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Delete(ByVal x_clearingtransaction As x_ClearingTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim dbInstance As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim deleteCommand As New StringBuilder()
        deleteCommand.AppendFormat("delete from x_ClearingTransaction")
        If String.IsNullOrEmpty(criteria) Then
            deleteCommand.AppendFormat(" where ClearingTransactionId =  {0}", dbInstance.BuildParameterName("ClearingTransactionId"))
        Else
            deleteCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = dbInstance.GetSqlStringCommand(deleteCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            dbInstance.AddInParameter(dbCommand, dbInstance.BuildParameterName("ClearingTransactionId"), DbType.Int32, x_clearingtransaction.ClearingTransactionId)
        End If

        Try
            If transaction Is Nothing Then
                Return dbInstance.ExecuteNonQuery(dbCommand)
            Else
                Return dbInstance.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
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
    ''' This method is used to get a populated instance of in x_ClearingTransaction class, 
    ''' for the specified criteria from table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="criteria">Condition expression for records to be selected.</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <returns>A populated list of x_ClearingTransaction class instances for the specified criteria. Does not throw an exception if the item is not found.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ClearingTransaction)

        Dim sql As String = "select * from x_ClearingTransaction"
        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " + criteria
        End If
        Dim dbInstance As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            dataReader = dbInstance.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' This method is used to get a populated instance of in x_ClearingTransaction class, 
    ''' for the specified criteria from table x_ClearingTransaction.
    ''' </summary>
    ''' <returns>A populated list of x_ClearingTransaction class instances for the specified criteria. Does not throw an exception if the item is not found.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Retrieve() As List(Of x_ClearingTransaction)

        Return Retrieve(String.Empty, String.Empty)

    End Function


    ''' <summary>
    ''' This method is used to get a populated instance of in x_ClearingTransaction class, 
    ''' for the specified criteria from table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="criteria">Condition expression for records to be selected.</param>
    ''' <returns>A populated list of x_ClearingTransaction class instances for the specified criteria. Does not throw an exception if the item is not found.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_ClearingTransaction)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' This method is used to get a populated instance of in x_ClearingTransaction class,
    ''' for the specified primary key field(s) from table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="clearingtransactionid">Value for x_ClearingTransaction.ClearingTransactionId</param>
    ''' <param name="connectionStringName">Connection string to connect to the datasource.</param>
    ''' <returns>A populated instance of x_ClearingTransaction class for the specified criteria. Does not throw an exception if the item is not found.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function RetrieveByKey(ByVal clearingtransactionid As Integer, ByVal connectionStringName As String) As x_ClearingTransaction

        Dim items As List(Of x_ClearingTransaction) = Retrieve(String.Format("ClearingTransactionId = {0}", clearingtransactionid), connectionStringName)
        If items.Count = 0 Then
            Return Nothing
        Else
            Return items(0)
        End If

    End Function

    ''' <summary>
    ''' This method is used to get a populated instance of in x_ClearingTransaction class,
    ''' for the specified primary key field(s) from table x_ClearingTransaction.
    ''' </summary>
    ''' <param name="clearingtransactionid">Value for x_ClearingTransaction.ClearingTransactionId</param>
    ''' <returns>A populated instance of x_ClearingTransaction class for the specified criteria. Does not throw an exception if the item is not found.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function RetrieveByKey(ByVal clearingtransactionid As Integer) As x_ClearingTransaction

        Return RetrieveByKey(clearingtransactionid, String.Empty)

    End Function



    ''' <summary>
    ''' This method is used to build instance of x_ClearingTransaction class from the supplied
    ''' <paramref name="dataReader">data reader</paramref>.
    ''' </summary>
    ''' <param name="dataReader">IDataReader instance corresponding to table x_ClearingTransaction.</param>
    ''' <returns>A populated list of x_ClearingTransaction class instances from the supplied data reader.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_ClearingTransaction)

        Dim x_clearingtransactionList As New List(Of x_ClearingTransaction)
        Dim x_clearingtransaction As x_ClearingTransaction

        While dataReader.Read()

            x_clearingtransaction = New x_ClearingTransaction()

            If Not IsDBNull(dataReader("ClearingTransactionId")) Then
                x_clearingtransaction.ClearingTransactionId = CType(dataReader("ClearingTransactionId"), System.Int32)
            End If
            If Not IsDBNull(dataReader("ClearingLotId")) Then
                x_clearingtransaction.ClearingLotId = CType(dataReader("ClearingLotId"), System.Int32)
            End If
            If Not IsDBNull(dataReader("ClearingScrollNumber")) Then
                x_clearingtransaction.ClearingScrollNumber = CType(dataReader("ClearingScrollNumber"), System.Int32)
            End If
            If Not IsDBNull(dataReader("TransactionId")) Then
                x_clearingtransaction.TransactionId = CType(dataReader("TransactionId"), System.Int32)
            End If
            If Not IsDBNull(dataReader("AccountHeadId")) Then
                x_clearingtransaction.AccountHeadId = CType(dataReader("AccountHeadId"), System.Int32)
            End If
            If Not IsDBNull(dataReader("AccountId")) Then
                x_clearingtransaction.AccountId = CType(dataReader("AccountId"), System.Int32)
            End If
            If Not IsDBNull(dataReader("BankListId")) Then
                x_clearingtransaction.BankListId = CType(dataReader("BankListId"), System.Int32)
            End If
            If Not IsDBNull(dataReader("BranchListId")) Then
                x_clearingtransaction.BranchListId = CType(dataReader("BranchListId"), System.Int32)
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                x_clearingtransaction.Remarks = CType(dataReader("Remarks"), System.String)
            End If
            If Not IsDBNull(dataReader("InstrumentTypeId")) Then
                x_clearingtransaction.InstrumentTypeId = CType(dataReader("InstrumentTypeId"), System.Int32)
            End If
            If Not IsDBNull(dataReader("InstrumentNumber")) Then
                x_clearingtransaction.InstrumentNumber = CType(dataReader("InstrumentNumber"), System.String)
            End If
            If Not IsDBNull(dataReader("InstrumentDate")) Then
                x_clearingtransaction.InstrumentDate = CType(dataReader("InstrumentDate"), System.DateTime)
            End If
            If Not IsDBNull(dataReader("Amount")) Then
                x_clearingtransaction.Amount = CType(dataReader("Amount"), System.Decimal)
            End If
            If Not IsDBNull(dataReader("IsCleared")) Then
                x_clearingtransaction.IsCleared = CType(dataReader("IsCleared"), System.Boolean)
            End If
            If Not IsDBNull(dataReader("IsReturned")) Then
                x_clearingtransaction.IsReturned = CType(dataReader("IsReturned"), System.Boolean)
            End If
            If Not IsDBNull(dataReader("EnteredBy")) Then
                x_clearingtransaction.EnteredBy = CType(dataReader("EnteredBy"), System.Int32)
            End If
            If Not IsDBNull(dataReader("PassedBy")) Then
                x_clearingtransaction.PassedBy = CType(dataReader("PassedBy"), System.Int32)
            End If
            If Not IsDBNull(dataReader("ClearedOrReturnedOrRevertedBy")) Then
                x_clearingtransaction.ClearedOrReturnedOrRevertedBy = CType(dataReader("ClearedOrReturnedOrRevertedBy"), System.Int32)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                x_clearingtransaction.CreatedBy = CType(dataReader("CreatedBy"), System.Int32)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                x_clearingtransaction.CreatedOn = CType(dataReader("CreatedOn"), System.DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                x_clearingtransaction.LastModifiedBy = CType(dataReader("LastModifiedBy"), System.Int32)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                x_clearingtransaction.LastModifiedOn = CType(dataReader("LastModifiedOn"), System.DateTime)
            End If
            If Not IsDBNull(dataReader("TransactionDate")) Then
                x_clearingtransaction.TransactionDate = CType(dataReader("TransactionDate"), System.DateTime)
            End If
            If Not IsDBNull(dataReader("MicrCodeId")) Then
                x_clearingtransaction.MicrCodeId = CType(dataReader("MicrCodeId"), System.Int32)
            End If

            x_clearingtransactionList.Add(x_clearingtransaction)

        End While

        Return x_clearingtransactionList

    End Function

#End Region

#Region "Helper Methods "

    ''' <summary>
    ''' Constructs a list of x_ClearingTransaction class from the supplied data table.
    ''' </summary>
    ''' <param name="dt">A DataTable with the same columns as table x_ClearingTransaction.</param>
    ''' <returns>A populated list of x_ClearingTransaction.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ClearingTransaction)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim row As DataRow
        Dim x_clearingtransactionList As New List(Of x_ClearingTransaction)
        Dim x_clearingtransactionObj As New x_ClearingTransaction
        ' get the list of all the properties for the object, to which we will need to assign values
        Dim o As Object = x_clearingtransactionObj
        Dim properties() = o.GetType().GetProperties()

        For Each row In dt.Rows

            x_clearingtransactionObj = New x_ClearingTransaction()

            For Each p As Reflection.PropertyInfo In properties

                ' this will throw an exception if the column is not found in the datatable supplied
                If row.Item(p.Name) Is DBNull.Value Then
                    p.SetValue(x_clearingtransactionObj, Nothing, Nothing)
                Else
                    p.SetValue(x_clearingtransactionObj, row.Item(p.Name), Nothing)
                End If

            Next p

            x_clearingtransactionList.Add(x_clearingtransactionObj)

        Next row

        Return x_clearingtransactionList

    End Function


    ''' <summary>
    ''' Constructs a datatable from list of x_ClearingTransaction class.
    ''' </summary>
    ''' <param name="x_clearingtransactionList">List of x_ClearingTransaction that will be used to populate the table.</param>
    ''' <returns>A datatable populated from the supplied list of x_ClearingTransaction.</returns>
    ''' <remarks>Generated by Codeerator.</remarks>
    Public Overloads Shared Function ToDataTable(ByVal x_clearingtransactionList As List(Of x_ClearingTransaction)) As DataTable

        If x_clearingtransactionList.Count = 0 Then
            Return Nothing
        End If

        ' put the properties of the object to an array for faster access
        Dim properties() = x_clearingtransactionList(0).GetType().GetProperties()

        Dim dt As DataTable = New DataTable()
        Dim dr As DataRow
        Dim p As Reflection.PropertyInfo
        Dim x_clearingtransaction As x_ClearingTransaction
        Dim i As Integer = 0

        ' create the columns
        While i < properties.Length

            p = properties(i)

            If p.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
            End If

            i = i + 1

        End While

        ' populate the data table
        i = 0
        While i < x_clearingtransactionList.Count
            x_clearingtransaction = x_clearingtransactionList(i)

            dr = dt.NewRow()

            For Each p In properties
                If p.GetValue(x_clearingtransaction, Nothing) Is Nothing Then
                    dr(p.Name) = DBNull.Value
                Else
                    dr(p.Name) = p.GetValue(x_clearingtransaction, Nothing)
                End If
            Next p

            dt.Rows.Add(dr)
            i = i + 1
        End While

        Return dt

    End Function

#End Region

End Class

End Namespace
