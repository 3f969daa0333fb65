#Region " Namespace Imports "

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the x_MiscCharges table for x_MiscCharges entities through the
''' Enterprise Library Database abstraction, building all SQL as text at run time. Each public
''' overload passes its arguments to one full method per operation (Insert, Update, Delete,
''' Retrieve). That method picks the connection by name and falls back to
''' ConfigManager.ConnectionStringName when the name is null or empty. Insert and Update bind entity
''' values as parameters, while Update, Delete and Retrieve also accept a caller-written criteria
''' string that is placed after WHERE in place of the key match. Retrieval streams a reader through
''' BuildList, and two reflection helpers at the end convert between entity lists and DataTables.
''' When a DbTransaction is passed the command joins it and the connection is left to the caller;
''' otherwise each call closes the connection it used.
''' </summary>
Public Class x_MiscChargesDalc


#Region " Insert Methods "

    ''' <summary>
    ''' Create a new x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to create.</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(x_misccharges As x_MiscCharges)
        ' The full Insert writes the new identity into this local, and it is then dropped, so
        ' callers of this overload cannot learn the new key; an overload with a ByRef
        ' MiscChargesId returns it.
        Dim MiscChargesId As Integer = 0
        ' Nothing for the transaction and an empty connection name send the full overload down its
        ' default-connection, non-transactional path.
        Insert(x_misccharges, Nothing, String.Empty, MiscChargesId)

    End Sub

    ''' <summary>
    ''' Create a new x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to create.</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(x_misccharges As x_MiscCharges, connectionStringName As String)
        ' Same as the overload above but with a caller-named connection; the new identity is again
        ' discarded.
        Dim MiscChargesId As Integer = 0
        Insert(x_misccharges, Nothing, connectionStringName, MiscChargesId)
    End Sub

    ''' <summary>
    ''' Create a new x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to create.</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(x_misccharges As x_MiscCharges, ByRef MiscChargesId As Integer)
        ' MiscChargesId is passed on ByRef, so after the call the caller's variable holds the
        ' identity of the inserted row.
        Insert(x_misccharges, Nothing, String.Empty, MiscChargesId)

    End Sub

    ''' <summary>
    ''' Create a new x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to create.</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(x_misccharges As x_MiscCharges, connectionStringName As String, ByRef MiscChargesId As Integer)
        ' Named connection without a transaction; the caller's MiscChargesId receives the new
        ' identity.
        Insert(x_misccharges, Nothing, connectionStringName, MiscChargesId)

    End Sub


    ''' <summary>
    ''' Create a new x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to create.</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(x_misccharges As x_MiscCharges, transaction As DbTransaction, ByRef MiscChargesId As Integer)
        ' Runs inside the caller's transaction on the default connection name, and the caller
        ' stays responsible for committing or rolling back and for closing that transaction's
        ' connection.
        Insert(x_misccharges, transaction, String.Empty, MiscChargesId)


    End Sub

    ''' <summary>
    ''' Create a new x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to create.</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(x_misccharges As x_MiscCharges, transaction As DbTransaction, connectionStringName As String)
        ' The identity produced inside the caller's transaction is received here and discarded.
        Dim MiscChargesId As Integer = 0
        Insert(x_misccharges, transaction, connectionStringName, MiscChargesId)
    End Sub

    ''' <summary>
    ''' Create a new x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to create.</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(x_misccharges As x_MiscCharges, transaction As DbTransaction)
        Dim MiscChargesId As Integer = 0
        Insert(x_misccharges, transaction, String.Empty, MiscChargesId)


    End Sub


    ''' <summary>
    ''' Create a new x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to create.</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(x_misccharges As x_MiscCharges, transaction As DbTransaction, connectionStringName As String, ByRef MiscChargesId As Integer)
        ' Full insert that every other Insert overload ends in: it writes all fifteen data columns
        ' in one statement and returns the database-generated key through MiscChargesId.
        Dim db As Database

        ' A null or empty name means the configured default; any other value must match a
        ' connection string entry that DatabaseFactory can find, or CreateDatabase fails before
        ' any SQL is built.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' Create the database object, using the specified database service.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim objectValue As Object


        ' The column list and the values list must keep the same order and the same fifteen
        ' entries, since SQL pairs them by position; MiscChargesId is not listed because the
        ' database assigns it.
        Dim sSQL As New StringBuilder

        sSQL.Append("insert into x_MiscCharges(")
        sSQL.Append("[TransactionType], [IsFixedAmount], [AccountHeadId], [ContraAccountHeadId], [OnDate], [FromDate], [ToDate], [CreditPer], [DebitPer], [IsExcludeExistingEntries], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sSQL.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, for example turning
        ' TransactionType into @TransactionType on SQL Server, so each name here must match the
        ' name given to AddInParameter below.
        sSQL.AppendFormat("{0}", db.BuildParameterName("TransactionType"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("IsFixedAmount"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("ContraAccountHeadId"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("OnDate"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("CreditPer"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("DebitPer"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("IsExcludeExistingEntries"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sSQL.Append(")")

        ' Appending select scope_identity() to the same batch returns the identity generated by
        ' this insert, which ExecuteScalar reads as the batch's single result; this ties the
        ' statement to SQL Server.
        sSQL.Append(" select scope_identity()")


        ' The finished text holds fifteen placeholders, and each one gets exactly one
        ' AddInParameter call below under the same built name.
        dbCommand = db.GetSqlStringCommand(sSQL.ToString())

        ' A nullable property without a value is bound as DBNull so the column gets NULL rather
        ' than the type's default; unlike Update, Int32.MinValue and Decimal.MinValue are bound
        ' here as ordinary values.
        If x_misccharges.TransactionType.HasValue Then
            objectValue = x_misccharges.TransactionType
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, objectValue)

        If x_misccharges.IsFixedAmount.HasValue Then
            objectValue = x_misccharges.IsFixedAmount
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsFixedAmount"), DbType.Boolean, objectValue)

        If x_misccharges.AccountHeadId.HasValue Then
            objectValue = x_misccharges.AccountHeadId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, objectValue)

        If x_misccharges.ContraAccountHeadId.HasValue Then
            objectValue = x_misccharges.ContraAccountHeadId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ContraAccountHeadId"), DbType.Int32, objectValue)

        ' Dates also treat DateTime.MinValue as empty and store NULL, so an uninitialised date of
        ' 1 January 0001 never reaches the column, while any other date is bound as given.
        If x_misccharges.OnDate.HasValue AndAlso x_misccharges.OnDate.Value <> DateTime.MinValue Then
            objectValue = x_misccharges.OnDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OnDate"), DbType.DateTime, objectValue)

        If x_misccharges.FromDate.HasValue AndAlso x_misccharges.FromDate.Value <> DateTime.MinValue Then
            objectValue = x_misccharges.FromDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, objectValue)

        If x_misccharges.ToDate.HasValue AndAlso x_misccharges.ToDate.Value <> DateTime.MinValue Then
            objectValue = x_misccharges.ToDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, objectValue)

        If x_misccharges.CreditPer.HasValue Then
            objectValue = x_misccharges.CreditPer
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreditPer"), DbType.Decimal, objectValue)

        If x_misccharges.DebitPer.HasValue Then
            objectValue = x_misccharges.DebitPer
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("DebitPer"), DbType.Decimal, objectValue)

        If x_misccharges.IsExcludeExistingEntries.HasValue Then
            objectValue = x_misccharges.IsExcludeExistingEntries
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsExcludeExistingEntries"), DbType.Boolean, objectValue)

        ' Remarks is a reference type, so only Nothing becomes NULL; an empty string is stored as
        ' an empty string.
        If Not x_misccharges.Remarks Is Nothing Then
            objectValue = x_misccharges.Remarks
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, objectValue)

        If x_misccharges.CreatedBy.HasValue Then
            objectValue = x_misccharges.CreatedBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

        If x_misccharges.CreatedOn.HasValue AndAlso x_misccharges.CreatedOn.Value <> DateTime.MinValue Then
            objectValue = x_misccharges.CreatedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

        If x_misccharges.LastModifiedBy.HasValue Then
            objectValue = x_misccharges.LastModifiedBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

        If x_misccharges.LastModifiedOn.HasValue AndAlso x_misccharges.LastModifiedOn.Value <> DateTime.MinValue Then
            objectValue = x_misccharges.LastModifiedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)


        ' With no transaction the Database object supplies its own connection; with one, the
        ' command runs on the transaction's connection.
        Try
            If transaction Is Nothing Then
                ' CInt converts the numeric value returned by scope_identity to Integer, so an
                ' identity of 42 leaves MiscChargesId equal to 42 in the caller's variable.
                MiscChargesId = CInt(db.ExecuteScalar(dbCommand))
            Else
                MiscChargesId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception

            Throw ex

        Finally
            ' The connection is closed only outside a transaction, because a transaction's
            ' connection belongs to the caller and closing it would end the transaction before
            ' commit; the checks skip a command with no connection or one already closed.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try

    End Sub

#End Region

#Region " Update Methods "

    ''' <summary>
    ''' Updates a x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to update.</param>
    ''' <remarks>
    ''' </remarks> 
    Public Shared Function Update(x_misccharges As x_MiscCharges) As Integer
        ' Passes Nothing as criteria, so the row is matched by the entity's MiscChargesId on the
        ' default connection.
        Dim affectedRows As Integer = Update(x_misccharges, Nothing, Nothing, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' Key-matched update inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Update(x_misccharges As x_MiscCharges, transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Update(x_misccharges, Nothing, transaction, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Update(x_misccharges As x_MiscCharges, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim affectedRows As Integer = Update(x_misccharges, Nothing, transaction, connectionStringName)
        Return affectedRows
    End Function

    ''' <summary>
    ''' A non-empty criteria replaces the key match, so every row it selects receives the same SET
    ''' values and the entity's MiscChargesId is ignored.
    ''' </summary>
    Public Shared Function Update(x_misccharges As x_MiscCharges, criteria As String) As Integer
        Dim affectedRows As Integer = Update(x_misccharges, criteria, Nothing, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Update(x_misccharges As x_MiscCharges, criteria As String, connectionStringName As String) As Integer
        Dim affectedRows As Integer = Update(x_misccharges, criteria, Nothing, connectionStringName)
        Return affectedRows
    End Function

    Public Shared Function Update(x_misccharges As x_MiscCharges, criteria As String, transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Update(x_misccharges, criteria, transaction, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' Updates a x_MiscCharges in the database.
    ''' </summary>
    ''' <param name="x_misccharges">x_MiscCharges to update.</param>
    ''' <remarks>
    ''' </remarks>
  
    Public Shared Function Update(x_misccharges As x_MiscCharges, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Full update: it builds a SET list from only the properties that hold a value, so Nothing
        ' means leave the column unchanged, and it returns the number of rows the database reports
        ' as affected.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) = True Then
            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            ' Create the database object, using the specified database service.
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If
        Dim dbCommand As DbCommand



        Dim sSQL As New StringBuilder()

        ' The comma is added only when the builder already holds an assignment, which keeps the
        ' list free of a leading separator whichever subset of properties is set.
        If x_misccharges.TransactionType.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
        End If

        If x_misccharges.IsFixedAmount.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("IsFixedAmount = {0}", db.BuildParameterName("IsFixedAmount"))
        End If

        If x_misccharges.AccountHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If

        If x_misccharges.ContraAccountHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("ContraAccountHeadId = {0}", db.BuildParameterName("ContraAccountHeadId"))
        End If

        ' Unlike Insert, a date equal to DateTime.MinValue still gets an assignment here; it
        ' becomes NULL when the parameter is bound below.
        If x_misccharges.OnDate.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("OnDate = {0}", db.BuildParameterName("OnDate"))
        End If

        If x_misccharges.FromDate.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
        End If

        If x_misccharges.ToDate.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If

        If x_misccharges.CreditPer.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("CreditPer = {0}", db.BuildParameterName("CreditPer"))
        End If

        If x_misccharges.DebitPer.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("DebitPer = {0}", db.BuildParameterName("DebitPer"))
        End If

        If x_misccharges.IsExcludeExistingEntries.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("IsExcludeExistingEntries = {0}", db.BuildParameterName("IsExcludeExistingEntries"))
        End If

        If Not x_misccharges.Remarks Is Nothing Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If x_misccharges.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_misccharges.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_misccharges.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_misccharges.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sSQL.ToString()) Then
                sSQL.Append(", ")
            End If
            sSQL.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With no property set there is nothing to assign, so the method returns 0 without running
        ' any SQL; callers cannot tell this apart from a key that matched no row.
        If sSQL.Length = 0 Then
            Return 0
        End If

        ' For example, with only TransactionType = 3 and Remarks set and no criteria, the finished
        ' text is update x_MiscCharges set TransactionType = @TransactionType, Remarks = @Remarks
        ' where  MiscChargesId = @MiscChargesId.
        If String.IsNullOrEmpty(criteria) Then
            sSQL.AppendFormat("  where  MiscChargesId = {0}", db.BuildParameterName("MiscChargesId"))
        Else
            ' Criteria text is inserted exactly as given, so it must be valid SQL for this table
            ' and cannot use parameters, since none are bound for it.
            sSQL.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE prefix is inserted at position 0 only now, because the empty-builder test
        ' above depends on the builder holding nothing but assignments.
        sSQL.Insert(0, "update x_MiscCharges set ")
        dbCommand = db.GetSqlStringCommand(sSQL.ToString())

        ' Parameters are added under the same HasValue or Nothing conditions that produced their
        ' assignments, so each placeholder in the text has exactly one bound value.
        If x_misccharges.TransactionType.HasValue Then
            ' Int32.MinValue on a nullable integer acts as a marker meaning set the column to
            ' NULL; it is the only way this method can clear a column, since Nothing leaves the
            ' column unchanged.
            If (x_misccharges.TransactionType.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, x_misccharges.TransactionType)
            End If
        End If
        ' Boolean properties have no marker value, so this method can set a nullable Boolean
        ' column to True or False but never back to NULL.
        If x_misccharges.IsFixedAmount.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsFixedAmount"), DbType.Boolean, x_misccharges.IsFixedAmount)
        End If
        If x_misccharges.AccountHeadId.HasValue Then
            If (x_misccharges.AccountHeadId.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_misccharges.AccountHeadId)
            End If
        End If
        If x_misccharges.ContraAccountHeadId.HasValue Then
            If (x_misccharges.ContraAccountHeadId.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ContraAccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ContraAccountHeadId"), DbType.Int32, x_misccharges.ContraAccountHeadId)
            End If
        End If
        If x_misccharges.OnDate.HasValue Then
            If (x_misccharges.OnDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OnDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OnDate"), DbType.DateTime, x_misccharges.OnDate)
            End If
        End If
        If x_misccharges.FromDate.HasValue Then
            If (x_misccharges.FromDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, x_misccharges.FromDate)
            End If
        End If
        If x_misccharges.ToDate.HasValue Then
            If (x_misccharges.ToDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, x_misccharges.ToDate)
            End If
        End If
        If x_misccharges.CreditPer.HasValue Then
            ' Decimal.MinValue plays the same clearing role for the two percentage columns.
            If (x_misccharges.CreditPer.Value = Decimal.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditPer"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditPer"), DbType.Decimal, x_misccharges.CreditPer)
            End If
        End If
        If x_misccharges.DebitPer.HasValue Then
            If (x_misccharges.DebitPer.Value = Decimal.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DebitPer"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("DebitPer"), DbType.Decimal, x_misccharges.DebitPer)
            End If
        End If
        If x_misccharges.IsExcludeExistingEntries.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsExcludeExistingEntries"), DbType.Boolean, x_misccharges.IsExcludeExistingEntries)
        End If
        ' Remarks has no marker either; an empty string is written as an empty string and NULL
        ' cannot be set from here.
        If Not x_misccharges.Remarks Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_misccharges.Remarks)
        End If
        If x_misccharges.CreatedBy.HasValue Then
            If (x_misccharges.CreatedBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_misccharges.CreatedBy)
            End If
        End If
        If x_misccharges.CreatedOn.HasValue Then
            If (x_misccharges.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_misccharges.CreatedOn)
            End If
        End If
        If x_misccharges.LastModifiedBy.HasValue Then
            If (x_misccharges.LastModifiedBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_misccharges.LastModifiedBy)
            End If
        End If
        If x_misccharges.LastModifiedOn.HasValue Then
            If (x_misccharges.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_misccharges.LastModifiedOn)
            End If
        End If
        ' MiscChargesId is bound only when the key WHERE clause was used; with custom criteria the
        ' text has no such placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("MiscChargesId"), DbType.Int32, x_misccharges.MiscChargesId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the row count, for example 1 for a matched key or 0 when
                ' no row has that MiscChargesId.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Same connection rule as Insert: inside a caller's transaction the connection stays
            ' open for the caller.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()

                End If
            End If
        End Try

    End Function

#End Region

#Region " Delete Methods "

    ''' <summary>
    ''' Deletes a x_MiscCharges from the database.
    ''' </summary>
    ''' <param name="x_misccharges">Original x_MiscCharges.</param>
    ''' <remarks>
    ''' </remarks>

    Public Shared Function Delete(x_misccharges As x_MiscCharges) As Integer
        ' Deletes the row whose MiscChargesId equals the entity's; the entity must not be Nothing,
        ' because the key branch reads its MiscChargesId.
        Dim affectedRows As Integer = Delete(x_misccharges, Nothing, Nothing, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Delete(x_misccharges As x_MiscCharges, transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Delete(x_misccharges, Nothing, transaction, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Delete(x_misccharges As x_MiscCharges, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim affectedRows As Integer = Delete(x_misccharges, Nothing, transaction, connectionStringName)
        Return affectedRows
    End Function

    ''' <summary>
    ''' Passes Nothing for the entity, so criteria must be non-empty here; with an empty string the
    ''' key branch would read MiscChargesId from Nothing and throw NullReferenceException.
    ''' </summary>
    Public Shared Function Delete(criteria As String) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return affectedRows
    End Function

    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' Deletes a x_MiscCharges from the database.
    ''' </summary>
    ''' <param name="x_misccharges">Original x_MiscCharges.</param>
    ''' <remarks>
    ''' </remarks>

    Public Shared Function Delete(x_misccharges As x_MiscCharges, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Full delete: it removes the row matching the entity's key, or every row matching the
        ' criteria text, and returns the number of rows removed.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) = True Then
            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' Create the database object, using the specified database service.
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim dbCommand As DbCommand

        Dim sSQL As New StringBuilder()

        sSQL.AppendFormat("delete from x_MiscCharges")
        ' Either branch adds a WHERE clause, so the statement is always restricted; removing every
        ' row would need criteria that every row satisfies.
        If String.IsNullOrEmpty(criteria) Then
            sSQL.AppendFormat(" where MiscChargesId =  {0}", db.BuildParameterName("MiscChargesId"))
        Else
            sSQL.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sSQL.ToString())
        ' The key parameter is bound only when the key placeholder is in the text, mirroring the
        ' branch above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("MiscChargesId"), DbType.Int32, x_misccharges.MiscChargesId)
        End If

        Try

            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Inside a caller's transaction the connection is left open, since closing it would
            ' end the transaction.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()

                End If
            End If
        End Try

    End Function

#End Region

#Region " Data Retrieval "

    ''' <summary>
    ''' Retrieve a x_MiscCharges from the database.
    ''' </summary>
    ''' <param name="criteria">Other retrieve criteria</param>
    ''' <returns>List of matching x_MiscCharges</returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_MiscCharges)
        ' select * feeds BuildList, which reads columns by name, so the table must keep every
        ' column BuildList asks for; extra columns are ignored.
        Dim sSQL As String = "select * from x_MiscCharges"
        ' Null or empty criteria returns the whole table; otherwise the text is appended as
        ' written, so AccountHeadId = 7 gives select * from x_MiscCharges where AccountHeadId = 7.
        If Not String.IsNullOrEmpty(criteria) Then
            sSQL += " where " + criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            ' Create the database object, using the specified database service.
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If
        ' Set to Nothing first so the Finally block can tell whether ExecuteReader got far enough
        ' to return a reader.
        Dim dataReader As DbDataReader = Nothing

        Try
            ' BuildList reads the reader to the end before the Finally runs, so the returned list
            ' holds plain objects with no open reader behind them.
            dataReader = db.ExecuteReader(CommandType.Text, sSQL)
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            ' Closing the reader in Finally releases it whether BuildList finished or threw part
            ' way through.
            If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If

        End Try


    End Function

    ''' <summary>
    ''' Retrieve all x_MiscCharges from the database.
    ''' </summary>
    ''' <returns>List of matching x_MiscCharges</returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Retrieve() As List(Of x_MiscCharges)
        ' Empty criteria and an empty connection name return every row from the default database.
        Return Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' Retrieve a x_MiscCharges from the database.
    ''' </summary>
    ''' <param name="criteria">Other retrieve criteria</param>
    ''' <returns>List of matching x_MiscCharges</returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Retrieve(criteria As String) As List(Of x_MiscCharges)
        ' Filters on the default connection; pass criteria without the WHERE keyword, which
        ' Retrieve adds itself.
        Return Retrieve(criteria, String.Empty)

    End Function

#End Region

#Region " Retrieve By Key "

    ''' <summary>
    ''' Retrieve a x_MiscCharges from the database.
    ''' </summary>
    ''' <param name="miscchargesid">Original miscchargesid.</param>
    ''' <returns>List of matching x_MiscCharges.</returns>
    Public Shared Function RetrieveByKey(miscchargesid As Integer, connectionStringName As String) As x_MiscCharges
        ' The integer key is formatted straight into the criteria, so 15 gives MiscChargesId = 15;
        ' being an Integer, it can contribute only digits and a minus sign.
        Dim criteria As String = String.Format("MiscChargesId = {0}", miscchargesid)
        Dim retValue As List(Of x_MiscCharges) = Retrieve(criteria, connectionStringName)
        ' An empty list means no such key and is reported as Nothing; when rows exist only the
        ' first one is returned.
        If retValue.Count = 0 Then
            Return Nothing
        End If

        Return retValue(0)

    End Function

    ''' <summary>
    ''' Retrieve a x_MiscCharges from the database.
    ''' </summary>
    ''' <param name="miscchargesid">Original miscchargesid.</param>
    ''' <returns>List of matching x_MiscCharges.</returns>
    Public Shared Function RetrieveByKey(miscchargesid As Integer) As x_MiscCharges
        Dim retValue As x_MiscCharges = RetrieveByKey(miscchargesid, String.Empty)
        Return retValue

    End Function

#End Region

#Region " Build List "

    ''' <summary>
    ''' Builds a x_MiscCharges list from an IDataReader.
    ''' </summary>
    ''' <param name="dataReader">IDataReader.</param>
    ''' <returns>X_MiscCharges list.</returns>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_MiscCharges)
        ' Builds one entity per row in reader order; a NULL column leaves that property as new
        ' x_MiscCharges() set it, so nullable properties stay without a value.
        Dim x_misccharges As List(Of x_MiscCharges) = New List(Of x_MiscCharges)

        Dim x_miscchargesObject As x_MiscCharges
        While dataReader.Read()
            x_miscchargesObject = New x_MiscCharges()
            ' Each column is tested with IsDBNull before CType, because converting DBNull to
            ' Integer, Boolean, Decimal or DateTime throws.
            If (Not IsDBNull(dataReader("MiscChargesId"))) Then x_miscchargesObject.MiscChargesId = CType(dataReader("MiscChargesId"), Integer)
            If (Not IsDBNull(dataReader("TransactionType"))) Then x_miscchargesObject.TransactionType = CType(dataReader("TransactionType"), Integer)
            If (Not IsDBNull(dataReader("IsFixedAmount"))) Then x_miscchargesObject.IsFixedAmount = CType(dataReader("IsFixedAmount"), Boolean)
            If (Not IsDBNull(dataReader("AccountHeadId"))) Then x_miscchargesObject.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
            If (Not IsDBNull(dataReader("ContraAccountHeadId"))) Then x_miscchargesObject.ContraAccountHeadId = CType(dataReader("ContraAccountHeadId"), Integer)
            If (Not IsDBNull(dataReader("OnDate"))) Then x_miscchargesObject.OnDate = CType(dataReader("OnDate"), DateTime)
            If (Not IsDBNull(dataReader("FromDate"))) Then x_miscchargesObject.FromDate = CType(dataReader("FromDate"), DateTime)
            If (Not IsDBNull(dataReader("ToDate"))) Then x_miscchargesObject.ToDate = CType(dataReader("ToDate"), DateTime)
            If (Not IsDBNull(dataReader("CreditPer"))) Then x_miscchargesObject.CreditPer = CType(dataReader("CreditPer"), Decimal)
            If (Not IsDBNull(dataReader("DebitPer"))) Then x_miscchargesObject.DebitPer = CType(dataReader("DebitPer"), Decimal)
            If (Not IsDBNull(dataReader("IsExcludeExistingEntries"))) Then x_miscchargesObject.IsExcludeExistingEntries = CType(dataReader("IsExcludeExistingEntries"), Boolean)
            ' Remarks stays Nothing when the column is NULL, matching how Insert and Update treat
            ' a Nothing Remarks.
            If (Not IsDBNull(dataReader("Remarks"))) Then x_miscchargesObject.Remarks = CStr(dataReader("Remarks"))
            If (Not IsDBNull(dataReader("CreatedBy"))) Then x_miscchargesObject.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If (Not IsDBNull(dataReader("CreatedOn"))) Then x_miscchargesObject.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then x_miscchargesObject.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then x_miscchargesObject.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            x_misccharges.Add(x_miscchargesObject)
        End While

        Return x_misccharges

    End Function

#End Region

#Region "Entity to DataTable and DataTable to Entity"

    ''' <summary>
    ''' To ListOfObjects
    ''' </summary>
    ''' <param name="dt">DataTable</param>
    ''' <returns>List of Objects</returns>
    ''' <remarks>
    ''' This method converts the datatable to entity list
    ''' </remarks>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_MiscCharges)
        Dim myList As List(Of x_MiscCharges)
        ' An empty table yields Nothing rather than an empty list, so callers must check for
        ' Nothing, whereas Retrieve returns an empty list.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If


        myList = New List(Of x_MiscCharges)
        Dim t As New x_MiscCharges()
        ' Property metadata is read once from a sample instance and reused for every row; each
        ' public property needs a column of the same name in the table, or the row indexer throws.
        Dim p As System.Reflection.PropertyInfo() = t.[GetType]().GetProperties()
        Dim dr As DataRow

        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            t = New x_MiscCharges()
            For Each [property] As System.Reflection.PropertyInfo In p
                ' DBNull becomes Nothing, which leaves a nullable property without a value; other
                ' values are assigned as they come from the row, so the column type must fit the
                ' property type, for example an Int32 column into an Integer? property.
                If dr([property].Name) Is DBNull.Value Then
                    [property].SetValue(t, Nothing, Nothing)
                Else
                    [property].SetValue(t, dr([property].Name), Nothing)
                End If
            Next
            myList.Add(t)
        Next
        t = Nothing
        p = Nothing
        Return myList

    End Function

    ''' <summary>
    ''' To DataTable.
    ''' </summary>
    ''' <param name="x_miscchargesList"></param>
    ''' <returns>Datatable</returns>
    ''' <remarks></remarks>
    Public Shared Function ToDataTable(x_miscchargesList As List(Of x_MiscCharges)) As DataTable
        ' An empty list returns Nothing, and the column set comes from the first element's runtime
        ' type, so every item is expected to have those same properties.
        If x_miscchargesList.Count = 0 Then
            Return Nothing
        End If

        Dim [properties] As System.Reflection.PropertyInfo() = x_miscchargesList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim dr As DataRow
        For Each [property] As System.Reflection.PropertyInfo In [properties]
            ' DataColumn cannot take Nullable(Of T) as its type, so for a generic property type
            ' the underlying name is cut from its text: System.Nullable`1[System.Int32] becomes
            ' [System.Int32] after Substring, then System.Int32 once the brackets are removed, and
            ' Type.GetType resolves it ignoring case without throwing.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next
        For Each x_misccharges As x_MiscCharges In x_miscchargesList
            dr = dt.NewRow()
            For Each [property] As System.Reflection.PropertyInfo In [properties]
                ' Properties whose value is Nothing, such as an empty nullable or a Nothing
                ' Remarks, are written as DBNull, which ToListOfObjects turns back into Nothing.
                If [property].GetValue(x_misccharges, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(x_misccharges, Nothing)
                End If
            Next
            ' Rows are added in list order, so row i of the table holds the values of item i of
            ' the list.
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        [properties] = Nothing
        Return dt

    End Function

#End Region

End Class
End Namespace
