#Region "Namespace"
Option Strict On
Option Explicit On
Option Infer On

#End Region

#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region


Namespace DataAccessLayer
#Region "re_OLedger Class Definition"
''' <summary>
''' 	This class is Data Access Component for re_OLedger.
''' </summary>
Public Class re_OLedgerDalc

    ''' <summary>
    ''' Maps re_OLedger model objects to and from rows of the re_OLedger table through Enterprise
    ''' Library Data, building parameterised SQL text at run time. Each Insert, Update and Delete
    ''' overload forwards to one full overload of the same name. That overload takes the model, an
    ''' optional transaction and an optional connection string name, and Insert also takes a ByRef
    ''' identity output. An empty connection string name means the name from
    ''' ConfigManager.ConnectionStringName. Update and Delete match the row by OLedgerId unless a
    ''' raw criteria string is given, which is pasted after "where". Retrieve reads rows with a data
    ''' reader that BuildList turns into models, ToListOfObjects and ToDataTable convert between
    ''' model lists and DataTables by reflection, and without a transaction each call closes the
    ''' connection it used, while a caller's transaction connection is left open.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger)
        Dim OLedgerId As Integer = 0
        Insert(re_oledger, Nothing, String.Empty, OLedgerId)

    End Sub

    ''' <summary>
    ''' The generated key is written to a local and discarded here; use an overload with a ByRef
    ''' OLedgerId to receive the new row's identity.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal connectionStringName As String)
        Dim OLedgerId As Integer = 0
        Insert(re_oledger, Nothing, connectionStringName, OLedgerId)

    End Sub

    ''' <summary>
    ''' Uses the default connection string name and no transaction, so the insert commits on its own
    ''' connection and the new identity is returned through OLedgerId.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByRef OLedgerId As Int32)
        Insert(re_oledger, Nothing, String.Empty, OLedgerId)

    End Sub

    Public Shared Sub Insert(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal connectionStringName As String, ByRef OLedgerId As Int32)
        Insert(re_oledger, Nothing, connectionStringName, OLedgerId)

    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection name; the caller must commit
    ''' or roll back, and the connection is not closed by this method.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal transaction As DbTransaction, ByRef OLedgerId As Int32)
        Insert(re_oledger, transaction, String.Empty, OLedgerId)

    End Sub

    ''' <summary>
    ''' Both a transaction and a named connection are passed through; the identity is captured in a
    ''' local and dropped.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim OLedgerId As Integer = 0
        Insert(re_oledger, transaction, connectionStringName, OLedgerId)

    End Sub

    Public Shared Sub Insert(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal transaction As DbTransaction)
        Dim OLedgerId As Integer = 0
        Insert(re_oledger, transaction, String.Empty, OLedgerId)

    End Sub

    ''' <summary>
    '''	This is insert method.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef OLedgerId As Int32)

        ' Full insert: every column except OLedgerId is written, absent values go in as NULL, and
        ' OLedgerId receives the new row's identity. The database object is created per call, so a
        ' connectionStringName that is Nothing or empty falls back to the configured default.
        Dim sqlDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database

        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim stringBuilder As New StringBuilder
        ' The column list and the values list must stay in the same order and length; adding a
        ' column means adding it here, in the values list below and as a parameter further down.
        stringBuilder.Append("insert into re_OLedger(")
        stringBuilder.Append("[TransactionDate], [AccountId], [TransactionModeId], [TransactionTypeId], [InstrumentNumber], [InstrumentDate], [Narration], [TransactionAmount], [IsReconciled], [ReconciliationDate], [TLedgerId], [ProcessTypeId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        stringBuilder.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix; the same call is repeated when
        ' the parameter is added, so the placeholder in the text and the parameter name always
        ' match.
        stringBuilder.AppendFormat("{0}", sqlDatabase.BuildParameterName("TransactionDate"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("AccountId"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("TransactionModeId"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("TransactionTypeId"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("InstrumentNumber"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("InstrumentDate"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("Narration"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("TransactionAmount"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("IsReconciled"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("ReconciliationDate"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("TLedgerId"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("ProcessTypeId"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("CreatedBy"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("CreatedOn"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("LastModifiedBy"))
        stringBuilder.AppendFormat(", {0}", sqlDatabase.BuildParameterName("LastModifiedOn"))
        stringBuilder.Append(")")


        ' Running select scope_identity() in the same batch makes ExecuteScalar return the
        ' identity created by this insert in this scope, not one created by a trigger or by
        ' another session.
        stringBuilder.Append(" select scope_identity()")

        sqlCommand = sqlDatabase.GetSqlStringCommand(stringBuilder.ToString())

        ' Reused for every column; each If/Else assigns it on both branches, so no value carries
        ' over from the previous column.
        Dim valueObject As Object

        ' A date equal to DateTime.MinValue is treated like Nothing and stored as NULL, so a model
        ' date left at its default of 1/1/0001 becomes NULL rather than a value SQL Server's
        ' datetime type cannot hold.
        If re_oledger.TransactionDate.HasValue AndAlso re_oledger.TransactionDate.Value <> DateTime.MinValue Then
            valueObject = re_oledger.TransactionDate
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionDate"), DbType.DateTime, valueObject)

        ' Integer fields only test HasValue here, so Integer.MinValue is inserted as a number,
        ' whereas Update treats that value as NULL.
        If re_oledger.AccountId.HasValue Then
            valueObject = re_oledger.AccountId
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("AccountId"), DbType.Int32, valueObject)

        If re_oledger.TransactionModeId.HasValue Then
            valueObject = re_oledger.TransactionModeId
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionModeId"), DbType.Int32, valueObject)

        If re_oledger.TransactionTypeId.HasValue Then
            valueObject = re_oledger.TransactionTypeId
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionTypeId"), DbType.Int32, valueObject)

        ' Strings are tested against Nothing only; an empty string is stored as an empty string,
        ' not as NULL.
        If re_oledger.InstrumentNumber IsNot Nothing Then
            valueObject = re_oledger.InstrumentNumber
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("InstrumentNumber"), DbType.String, valueObject)

        If re_oledger.InstrumentDate.HasValue AndAlso re_oledger.InstrumentDate.Value <> DateTime.MinValue Then
            valueObject = re_oledger.InstrumentDate
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("InstrumentDate"), DbType.DateTime, valueObject)

        If re_oledger.Narration IsNot Nothing Then
            valueObject = re_oledger.Narration
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("Narration"), DbType.String, valueObject)

        ' Decimal.MinValue is not treated specially on insert; only Nothing becomes NULL.
        If re_oledger.TransactionAmount.HasValue Then
            valueObject = re_oledger.TransactionAmount
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionAmount"), DbType.Decimal, valueObject)

        ' IsReconciled has no sentinel value, so only Nothing yields NULL.
        If re_oledger.IsReconciled.HasValue Then
            valueObject = re_oledger.IsReconciled
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("IsReconciled"), DbType.Boolean, valueObject)

        If re_oledger.ReconciliationDate.HasValue AndAlso re_oledger.ReconciliationDate.Value <> DateTime.MinValue Then
            valueObject = re_oledger.ReconciliationDate
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("ReconciliationDate"), DbType.DateTime, valueObject)

        If re_oledger.TLedgerId.HasValue Then
            valueObject = re_oledger.TLedgerId
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TLedgerId"), DbType.Int32, valueObject)

        If re_oledger.ProcessTypeId.HasValue Then
            valueObject = re_oledger.ProcessTypeId
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("ProcessTypeId"), DbType.Int32, valueObject)

        If re_oledger.CreatedBy.HasValue Then
            valueObject = re_oledger.CreatedBy
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("CreatedBy"), DbType.Int32, valueObject)

        If re_oledger.CreatedOn.HasValue AndAlso re_oledger.CreatedOn.Value <> DateTime.MinValue Then
            valueObject = re_oledger.CreatedOn
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, valueObject)

        If re_oledger.LastModifiedBy.HasValue Then
            valueObject = re_oledger.LastModifiedBy
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, valueObject)

        If re_oledger.LastModifiedOn.HasValue AndAlso re_oledger.LastModifiedOn.Value <> DateTime.MinValue Then
            valueObject = re_oledger.LastModifiedOn
        Else
            valueObject = DBNull.Value
        End If
        sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, valueObject)


        ' Without a transaction the database object opens its own connection for the command; with
        ' one, the command runs on the transaction's connection and inside it.
        Try
            If transaction Is Nothing Then

                ' The scalar is the scope_identity() value, which SQL Server returns as a numeric
                ' type; CType converts it to Int32. If scope_identity() yields NULL, the
                ' conversion throws.
                OLedgerId = CType((sqlDatabase.ExecuteScalar(sqlCommand)), Int32)
            Else

                OLedgerId = CType((sqlDatabase.ExecuteScalar(sqlCommand, transaction)), Int32)
            End If


        Catch ex As Exception
            'Somewhere some exception has occured. I would not handle it here. I would let it propogate to the invoking function.
            Throw ex


        Finally
            ' Only a connection this method opened is closed; a caller's transaction connection
            ' must stay open for later commands and for the commit or rollback.
            If transaction Is Nothing Then
                ' Both checks are needed, so Close is never called on a missing or already closed
                ' connection.
                If (Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then

                    sqlCommand.Connection.Close()
                End If
            End If

        End Try

    End Sub

    ''' <summary>
    '''	This is Update method.
    ''' </summary>
    Public Shared Function Update(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger) As Int32

        Dim returnValue As Int32

        ' Criteria Nothing means the row is matched by re_oledger.OLedgerId; an empty connection
        ' name means the default database.
        returnValue = Update(re_oledger, Nothing, Nothing, String.Empty)

        Return returnValue

    End Function

    ''' <summary>
    ''' Enlists in the caller's transaction and leaves its connection open afterwards.
    ''' </summary>
    Public Shared Function Update(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal transaction As DbTransaction) As Int32

        Dim returnValue As Int32

        returnValue = Update(re_oledger, Nothing, transaction, String.Empty)


        Return returnValue

    End Function

    Public Shared Function Update(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Dim returnValue As Int32

        returnValue = Update(re_oledger, Nothing, transaction, connectionStringName)


        Return returnValue

    End Function

    ''' <summary>
    ''' With criteria, the where clause is the criteria text itself and re_oledger.OLedgerId is
    ''' ignored, so every row that matches receives the same values; the result is the number of
    ''' rows changed.
    ''' </summary>
    Public Shared Function Update(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal criteria As String) As Int32

        Dim returnValue As Int32

        returnValue = Update(re_oledger, criteria, Nothing, String.Empty)

        Return returnValue

    End Function

    Public Shared Function Update(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal criteria As String, ByVal connectionStringName As String) As Int32

        Dim returnValue As Int32

        returnValue = Update(re_oledger, criteria, Nothing, connectionStringName)


        Return returnValue

    End Function
    Public Shared Function Update(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Dim returnValue As Int32

        returnValue = Update(re_oledger, criteria, transaction, String.Empty)


        Return returnValue

    End Function

    Public Shared Function Update(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        ' Builds a partial update: only fields that carry a value appear in the SET clause, so
        ' Nothing means leave the column unchanged. To set a column to NULL the caller assigns the
        ' type's MinValue (Integer, Decimal or DateTime), which is sent as DBNull below. Returns
        ' the affected row count, or 0 without contacting the database when no field is set.
        Dim sqlDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database

        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand

        ' The SET items are built first and the "update ... set" prefix is inserted at the front
        ' afterwards, so the emptiness checks below see only earlier items and put a comma before
        ' every item but the first.
        Dim stringBuilder As New StringBuilder
        If re_oledger.TransactionDate.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("TransactionDate = {0}", sqlDatabase.BuildParameterName("TransactionDate"))
        End If

        ' Example: with TransactionDate unset and AccountId set, the builder is still empty here,
        ' so no comma is written and the text starts with "AccountId = ".
        If re_oledger.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("AccountId = {0}", sqlDatabase.BuildParameterName("AccountId"))
        End If

        If re_oledger.TransactionModeId.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("TransactionModeId = {0}", sqlDatabase.BuildParameterName("TransactionModeId"))
        End If

        If re_oledger.TransactionTypeId.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("TransactionTypeId = {0}", sqlDatabase.BuildParameterName("TransactionTypeId"))
        End If

        ' Unlike Insert, this only skips Nothing, so an empty InstrumentNumber overwrites the
        ' column with an empty string, and a string column cannot be set to NULL through this
        ' method.
        If re_oledger.InstrumentNumber IsNot Nothing Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("InstrumentNumber = {0}", sqlDatabase.BuildParameterName("InstrumentNumber"))
        End If

        If re_oledger.InstrumentDate.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("InstrumentDate = {0}", sqlDatabase.BuildParameterName("InstrumentDate"))
        End If

        If re_oledger.Narration IsNot Nothing Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("Narration = {0}", sqlDatabase.BuildParameterName("Narration"))
        End If

        If re_oledger.TransactionAmount.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("TransactionAmount = {0}", sqlDatabase.BuildParameterName("TransactionAmount"))
        End If

        If re_oledger.IsReconciled.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("IsReconciled = {0}", sqlDatabase.BuildParameterName("IsReconciled"))
        End If

        If re_oledger.ReconciliationDate.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("ReconciliationDate = {0}", sqlDatabase.BuildParameterName("ReconciliationDate"))
        End If

        If re_oledger.TLedgerId.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("TLedgerId = {0}", sqlDatabase.BuildParameterName("TLedgerId"))
        End If

        If re_oledger.ProcessTypeId.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("ProcessTypeId = {0}", sqlDatabase.BuildParameterName("ProcessTypeId"))
        End If

        If re_oledger.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("CreatedBy = {0}", sqlDatabase.BuildParameterName("CreatedBy"))
        End If

        If re_oledger.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("CreatedOn = {0}", sqlDatabase.BuildParameterName("CreatedOn"))
        End If

        If re_oledger.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("LastModifiedBy = {0}", sqlDatabase.BuildParameterName("LastModifiedBy"))
        End If

        If re_oledger.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("LastModifiedOn = {0}", sqlDatabase.BuildParameterName("LastModifiedOn"))
        End If

        ' An empty builder means no field had a value; returning 0 here avoids sending "update
        ' re_OLedger set" followed directly by a where clause, which is not valid SQL.
        If stringBuilder.Length = 0 Then
            Return 0
        End If

        ' Example: with only AccountId = 7 set and no criteria, the final text is "update
        ' re_OLedger set AccountId = @AccountId  where  OLedgerId = @OLedgerId" on a provider
        ' whose prefix is @, and two parameters are added.
        If String.IsNullOrEmpty(criteria) Then
            stringBuilder.AppendFormat("  where  OLedgerId = {0}", sqlDatabase.BuildParameterName("OLedgerId"))
        Else
            ' Criteria is raw SQL placed after where; any values in it must already be written as
            ' SQL literals because no parameters are added for it.
            stringBuilder.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix goes in last so that the length test above counted only SET items.
        stringBuilder.Insert(0, "update re_OLedger set ")

        sqlCommand = sqlDatabase.GetSqlStringCommand(stringBuilder.ToString())


        ' Each parameter is added under the same condition as its SET item, so every placeholder
        ' in the text has exactly one parameter and none is left over.
        If re_oledger.TransactionDate.HasValue Then
            ' DateTime.MinValue is the sentinel for NULL here: the column is cleared rather than
            ' left as it is.
            If re_oledger.TransactionDate.Value = DateTime.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionDate"), DbType.DateTime, re_oledger.TransactionDate)
            End If
        End If

        If re_oledger.AccountId.HasValue Then
            ' Integer.MinValue stands for NULL in each integer column below as well.
            If re_oledger.AccountId.Value = Integer.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("AccountId"), DbType.Int32, re_oledger.AccountId)
            End If
        End If

        If re_oledger.TransactionModeId.HasValue Then
            If re_oledger.TransactionModeId.Value = Integer.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionModeId"), DbType.Int32, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionModeId"), DbType.Int32, re_oledger.TransactionModeId)
            End If
        End If

        If re_oledger.TransactionTypeId.HasValue Then
            If re_oledger.TransactionTypeId.Value = Integer.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionTypeId"), DbType.Int32, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionTypeId"), DbType.Int32, re_oledger.TransactionTypeId)
            End If
        End If

        ' No sentinel for strings; any non-Nothing value, including an empty one, is written.
        If re_oledger.InstrumentNumber IsNot Nothing Then
            sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("InstrumentNumber"), DbType.String, re_oledger.InstrumentNumber)
        End If

        If re_oledger.InstrumentDate.HasValue Then
            If re_oledger.InstrumentDate.Value = DateTime.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("InstrumentDate"), DbType.DateTime, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("InstrumentDate"), DbType.DateTime, re_oledger.InstrumentDate)
            End If
        End If

        If re_oledger.Narration IsNot Nothing Then
            sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("Narration"), DbType.String, re_oledger.Narration)
        End If

        If re_oledger.TransactionAmount.HasValue Then
            ' Decimal.MinValue stands for NULL in TransactionAmount.
            If re_oledger.TransactionAmount.Value = Decimal.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TransactionAmount"), DbType.Decimal, re_oledger.TransactionAmount)
            End If
        End If

        ' IsReconciled has no sentinel, so an update can set True or False but never NULL.
        If re_oledger.IsReconciled.HasValue Then
            sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("IsReconciled"), DbType.Boolean, re_oledger.IsReconciled)
        End If

        If re_oledger.ReconciliationDate.HasValue Then
            If re_oledger.ReconciliationDate.Value = DateTime.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("ReconciliationDate"), DbType.DateTime, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("ReconciliationDate"), DbType.DateTime, re_oledger.ReconciliationDate)
            End If
        End If

        If re_oledger.TLedgerId.HasValue Then
            If re_oledger.TLedgerId.Value = Integer.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TLedgerId"), DbType.Int32, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("TLedgerId"), DbType.Int32, re_oledger.TLedgerId)
            End If
        End If

        If re_oledger.ProcessTypeId.HasValue Then
            If re_oledger.ProcessTypeId.Value = Integer.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("ProcessTypeId"), DbType.Int32, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("ProcessTypeId"), DbType.Int32, re_oledger.ProcessTypeId)
            End If
        End If

        If re_oledger.CreatedBy.HasValue Then
            If re_oledger.CreatedBy.Value = Integer.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("CreatedBy"), DbType.Int32, re_oledger.CreatedBy)
            End If
        End If

        If re_oledger.CreatedOn.HasValue Then
            If re_oledger.CreatedOn.Value = DateTime.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, re_oledger.CreatedOn)
            End If
        End If

        If re_oledger.LastModifiedBy.HasValue Then
            If re_oledger.LastModifiedBy.Value = Integer.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, re_oledger.LastModifiedBy)
            End If
        End If

        If re_oledger.LastModifiedOn.HasValue Then
            If re_oledger.LastModifiedOn.Value = DateTime.MinValue Then
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, re_oledger.LastModifiedOn)
            End If
        End If


        ' The key parameter is added only when the where clause refers to it; with criteria, the
        ' model's OLedgerId plays no part.
        If String.IsNullOrEmpty(criteria) Then
            sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("OLedgerId"), DbType.Int32, re_oledger.OLedgerId)
        End If

        Try

            Dim returnValue As Int32
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the update affected; 0 means no row
                ' matched the key or the criteria.
                returnValue = sqlDatabase.ExecuteNonQuery(sqlCommand)
            Else
                returnValue = sqlDatabase.ExecuteNonQuery(sqlCommand, transaction)
            End If
            Return returnValue

        Catch ex As Exception
            'Somewhere some exception has occured. I would not handle it here. I would let it propogate to the invoking function.
            Throw ex

        Finally
            ' As in Insert, only a connection this method opened is closed; a transaction's
            ' connection stays with the caller.
            If transaction Is Nothing Then
                If (Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then

                    sqlCommand.Connection.Close()

                End If

            End If

        End Try


    End Function

    ''' <summary>
    '''	This is Delete method.
    ''' </summary>
    Public Shared Function Delete(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger) As Int32

        Dim returnValue As Int32

        ' Deletes the single row whose OLedgerId equals the model's, on the default connection
        ' without a transaction.
        returnValue = Delete(re_oledger, Nothing, Nothing, String.Empty)

        Return returnValue

    End Function
    Public Shared Function Delete(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal transaction As DbTransaction) As Int32

        Dim returnValue As Int32

        returnValue = Delete(re_oledger, Nothing, transaction, String.Empty)

        Return returnValue

    End Function

    Public Shared Function Delete(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Dim returnValue As Int32

        returnValue = Delete(re_oledger, Nothing, transaction, connectionStringName)

        Return returnValue

    End Function

    ''' <summary>
    ''' Deletes every row matching the raw criteria text; no model is needed because the key is not
    ''' used on this path.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Int32

        Dim returnValue As Int32

        returnValue = Delete(Nothing, criteria, Nothing, String.Empty)

        Return returnValue

    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

        Dim returnValue As Int32
        returnValue = Delete(Nothing, criteria, Nothing, connectionStringName)

        Return returnValue

    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

        Dim returnValue As Int32

        returnValue = Delete(Nothing, criteria, transaction, String.Empty)

        Return returnValue

    End Function

    ''' <summary>
    ''' When criteria is Nothing or empty the row is chosen by re_oledger.OLedgerId, so re_oledger
    ''' must then be set; with criteria, re_oledger may be Nothing because it is never read. Returns
    ''' the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal re_oledger As Pelravia.Bank.Model.re_OLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Dim sqlDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database

        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand

        Dim stringBuilder As New StringBuilder
        stringBuilder.AppendFormat("delete from re_OLedger")


        ' Empty criteria never means "delete all"; it always falls back to matching the model's
        ' key.
        If String.IsNullOrEmpty(criteria) Then
            stringBuilder.AppendFormat(" where OLedgerId =  {0}", sqlDatabase.BuildParameterName("OLedgerId"))
        Else
            stringBuilder.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = sqlDatabase.GetSqlStringCommand(stringBuilder.ToString())


        If String.IsNullOrEmpty(criteria) Then
            ' This is the only read of re_oledger, and it happens only on the key path, which is
            ' why the criteria-only overloads can pass Nothing.
            sqlDatabase.AddInParameter(sqlCommand, sqlDatabase.BuildParameterName("OLedgerId"), DbType.Int32, re_oledger.OLedgerId)
        End If

        Try

            Dim returnValue As Int32
            If transaction Is Nothing Then
                ' The return value is the count of deleted rows, 0 when nothing matched.
                returnValue = sqlDatabase.ExecuteNonQuery(sqlCommand)
            Else
                returnValue = sqlDatabase.ExecuteNonQuery(sqlCommand, transaction)
            End If
            Return returnValue

        Catch ex As Exception
            'Somewhere some exception has occured. I would not handle it here. I would let it propogate to the invoking function.
            Throw ex

        Finally
            ' A connection opened by this method is closed here even when the delete throws; a
            ' transaction's connection is left to the caller.
            If transaction Is Nothing Then
                If (Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then

                    sqlCommand.Connection.Close()

                End If

            End If

        End Try

    End Function


    ''' <summary>
    '''	This is Retrieve method.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.re_OLedger)

        ' Criteria is appended verbatim after where, so it must be valid SQL against re_OLedger;
        ' Nothing or empty returns all rows.
        Dim sqlQuery As String = "select * from re_OLedger"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery &= " where " & criteria
        End If

        Dim sqlDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database

        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Declared outside Try so that Finally can close the reader even when BuildList throws
        ' partway through.
        Dim dataReader As DbDataReader = Nothing

        Try

            ' ExecuteReader returns an IDataReader; the cast gives BuildList the DbDataReader type
            ' its signature requires.
            dataReader = CType(sqlDatabase.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

            ' BuildList reads every row before Return completes, so closing the reader in Finally
            ' does not cut the list short.
            Return BuildList(dataReader)

        Catch ex As Exception
            'Somewhere some exception has occured. I would not handle it here. I would let it propogate to the invoking function.
            Throw ex

        Finally

            ' IsClosed prevents a second Close when the reader has already been closed.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Every row of the table on the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.re_OLedger)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.re_OLedger)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' The key is formatted into criteria text, e.g. 42 gives "where OLedgerId = 42"; only the
    ''' first matching model is returned.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal oledgerid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.re_OLedger

        Dim dataReaders As List(Of Pelravia.Bank.Model.re_OLedger) = Retrieve(String.Format("OLedgerId = {0}", oledgerid), connectionStringName)
        ' No match yields Nothing rather than an empty model, so callers must test the result.
        If dataReaders.Count = 0 Then
            Return Nothing
        Else
            Return dataReaders(0)
        End If

    End Function

    Public Shared Function RetrieveByKey(ByVal oledgerid As Integer) As Pelravia.Bank.Model.re_OLedger

        Return RetrieveByKey(oledgerid, String.Empty)

    End Function

    ''' <summary>
    ''' This method is created for internal purpose.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.re_OLedger)

        ' Reads until the reader is exhausted, creating one model per row. Each column is looked
        ' up by name, so a result set lacking any of these columns makes the indexer throw; NULL
        ' columns are skipped, leaving the model's property at its default.
        Dim _re_OLedgerList As New List(Of Pelravia.Bank.Model.re_OLedger)
        While dataReader.Read()

            Dim _re_oledger As New Pelravia.Bank.Model.re_OLedger

            ' CType needs the stored value to convert to the target type, e.g. an int column to
            ' Integer; a column of an incompatible type raises a cast error for that row.
            If Not IsDBNull(dataReader("OLedgerId")) Then _re_oledger.OLedgerId = CType(dataReader("OLedgerId"), Integer)

            If Not IsDBNull(dataReader("TransactionDate")) Then _re_oledger.TransactionDate = CType(dataReader("TransactionDate"), DateTime)

            If Not IsDBNull(dataReader("AccountId")) Then _re_oledger.AccountId = CType(dataReader("AccountId"), Integer)

            If Not IsDBNull(dataReader("TransactionModeId")) Then _re_oledger.TransactionModeId = CType(dataReader("TransactionModeId"), Integer)

            If Not IsDBNull(dataReader("TransactionTypeId")) Then _re_oledger.TransactionTypeId = CType(dataReader("TransactionTypeId"), Integer)

            If Not IsDBNull(dataReader("InstrumentNumber")) Then _re_oledger.InstrumentNumber = CType(dataReader("InstrumentNumber"), String)

            If Not IsDBNull(dataReader("InstrumentDate")) Then _re_oledger.InstrumentDate = CType(dataReader("InstrumentDate"), DateTime)

            If Not IsDBNull(dataReader("Narration")) Then _re_oledger.Narration = CType(dataReader("Narration"), String)

            If Not IsDBNull(dataReader("TransactionAmount")) Then _re_oledger.TransactionAmount = CType(dataReader("TransactionAmount"), Decimal)

            If Not IsDBNull(dataReader("IsReconciled")) Then _re_oledger.IsReconciled = CType(dataReader("IsReconciled"), Boolean)

            If Not IsDBNull(dataReader("ReconciliationDate")) Then _re_oledger.ReconciliationDate = CType(dataReader("ReconciliationDate"), DateTime)

            If Not IsDBNull(dataReader("TLedgerId")) Then _re_oledger.TLedgerId = CType(dataReader("TLedgerId"), Integer)

            If Not IsDBNull(dataReader("ProcessTypeId")) Then _re_oledger.ProcessTypeId = CType(dataReader("ProcessTypeId"), Integer)

            If Not IsDBNull(dataReader("CreatedBy")) Then _re_oledger.CreatedBy = CType(dataReader("CreatedBy"), Integer)

            If Not IsDBNull(dataReader("CreatedOn")) Then _re_oledger.CreatedOn = CType(dataReader("CreatedOn"), DateTime)

            If Not IsDBNull(dataReader("LastModifiedBy")) Then _re_oledger.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)

            If Not IsDBNull(dataReader("LastModifiedOn")) Then _re_oledger.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)


            _re_OLedgerList.Add(_re_oledger)
        End While

        Return _re_OLedgerList

    End Function

    ''' <summary>
    ''' An empty table returns Nothing, not an empty list, so callers must check for Nothing before
    ''' iterating.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.re_OLedger)

        If dt.Rows.Count = 0 Then

            Return Nothing

        End If

        Dim _re_OLedgerList As New List(Of Pelravia.Bank.Model.re_OLedger)

        Dim _re_oledger As New Pelravia.Bank.Model.re_OLedger

        ' The property list is read once and reused for every row; each property name must match a
        ' column of dt, otherwise the row indexer throws.
        Dim properties() As PropertyInfo = _re_oledger.GetType().GetProperties()

        For Each dr As DataRow In dt.Rows

            ' A fresh object per row; the one created before the loop only served to obtain the
            ' property list.
            _re_oledger = New Pelravia.Bank.Model.re_OLedger()

            For Each pr As PropertyInfo In properties

                ' DBNull becomes Nothing, which leaves a Nullable property empty and a reference
                ' property unset.
                If dr(pr.Name) Is DBNull.Value Then

                    pr.SetValue(_re_oledger, Nothing, Nothing)

                Else

                    ' The cell value is assigned without conversion, so the column type must match
                    ' the property type, e.g. an Int32 column for an Integer? property; otherwise
                    ' SetValue throws.
                    pr.SetValue(_re_oledger, dr(pr.Name), Nothing)

                End If
            Next
            _re_OLedgerList.Add(_re_oledger)

        Next

        _re_oledger = Nothing

        properties = Nothing

        Return _re_OLedgerList

    End Function

    ''' <summary>
    ''' An empty list returns Nothing instead of an empty table; the list itself must not be
    ''' Nothing, because Count is read first.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal re_oledgerList As List(Of Pelravia.Bank.Model.re_OLedger)) As DataTable

        If re_oledgerList.Count = 0 Then

            Return Nothing

        End If

        ' Columns come from the first element's runtime type, in the order reflection returns
        ' them; later elements are read with the same PropertyInfo objects, so they must be of
        ' that type.
        Dim properties() As PropertyInfo = re_oledgerList(0).GetType().GetProperties()

        Dim dt As New DataTable

        Dim i As Integer = 0

        While i < properties.Length

            Dim propertyInfo As PropertyInfo = properties(i)

            ' A Nullable property needs its underlying type, because DataColumn does not accept
            ' Nullable(Of T). Example: an Integer? property's type prints as
            ' System.Nullable`1[System.Int32]; the substring from "[" is "[System.Int32]",
            ' removing the brackets leaves "System.Int32", and Type.GetType resolves it
            ' case-insensitively without throwing.
            If propertyInfo.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic types such as String are used as the column type directly.
                dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If

            i += 1

        End While

        ' i is reused: it indexed properties while building columns and now indexes the list while
        ' building rows.
        i = 0

        Dim dr As DataRow

        While i < re_oledgerList.Count

            Dim _re_oledger As Pelravia.Bank.Model.re_OLedger = re_oledgerList(i)
            ' NewRow gives a row with this table's schema; it becomes part of the table only at
            ' Rows.Add.
            dr = dt.NewRow()

            Dim j As Integer = 0

            While j < properties.Length

                Dim propertyInfo As PropertyInfo = properties(j)

                ' Nothing, including an empty Nullable, is stored as DBNull, the DataTable form of
                ' a missing value.
                If propertyInfo.GetValue(_re_oledger, Nothing) Is Nothing Then

                    dr(propertyInfo.Name) = DBNull.Value

                Else

                    dr(propertyInfo.Name) = propertyInfo.GetValue(_re_oledger, Nothing)

                End If

                j += 1

            End While

            ' Rows are added in list order, so row i of the table matches element i of the list.
            dt.Rows.Add(dr)

            i += 1

        End While

        dr = Nothing

        properties = Nothing

        Return dt

    End Function

End Class
#End Region

End Namespace
