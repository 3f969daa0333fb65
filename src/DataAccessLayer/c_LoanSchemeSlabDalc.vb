#Region "Namespaces."

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer

''' <summary>
''' Maps c_LoanSchemeSlab objects to rows of the c_LoanSchemeSlab table and back. It uses Enterprise
''' Library's Database for parameterized insert, update and delete commands and for plain select
''' queries. Each operation family has thin overloads that fill in defaults and forward to one full
''' method taking a transaction and a connection string name; an empty name falls back to
''' ConfigManager.ConnectionStringName. Without a transaction each command runs on its own and any
''' open connection is closed afterwards; with one, the connection is left to the caller, who
''' commits or rolls back. Reads go through Retrieve, which hands its reader to BuildList, and
''' RetrieveByKey narrows Retrieve to a single id. ToListOfObjects and ToDataTable convert between
''' DataTable rows and entity lists by reflecting over the entity's public properties.
''' </summary>
Public Class c_LoanSchemeSlabDalc

#Region "Insert Method"

''' <summary>
''' Inserts with the default connection and no transaction. The generated id goes to a literal 0 and
''' is lost, so use an overload with a ByRef LoanSchemeSlabId to get it back.
''' </summary>
Public Shared Sub Insert(c_loanschemeslab As c_LoanSchemeSlab)

            Insert(c_loanschemeslab, Nothing, String.Empty, 0)

End Sub

''' <summary>
''' Inserts through the named connection string outside any transaction and discards the new
''' identity value.
''' </summary>
Public Shared Sub Insert(c_loanschemeslab As c_LoanSchemeSlab, connectionStringName As String)

            Insert(c_loanschemeslab, Nothing, connectionStringName, 0)

End Sub


''' <summary>
''' Inserts with the default connection and writes the new row's identity into LoanSchemeSlabId on
''' return; the value passed in is never read.
''' </summary>
Public Shared Sub Insert(c_loanschemeslab As c_LoanSchemeSlab, ByRef LoanSchemeSlabId As Int32)

            Insert(c_loanschemeslab, Nothing, String.Empty, LoanSchemeSlabId)

End Sub

''' <summary>
''' Same as the overload above, but the row is written through the named connection string.
''' </summary>
Public Shared Sub Insert(c_loanschemeslab As c_LoanSchemeSlab, connectionStringName As String, ByRef LoanSchemeSlabId As Int32)

            Insert(c_loanschemeslab, Nothing, connectionStringName, LoanSchemeSlabId)

End Sub

''' <summary>
''' Inserts inside the caller's transaction on the default connection string and returns the new id
''' through LoanSchemeSlabId.
''' </summary>
Public Shared Sub Insert(c_loanschemeslab As c_LoanSchemeSlab, transaction As DbTransaction, ByRef LoanSchemeSlabId As Int32)

            Insert(c_loanschemeslab, transaction, String.Empty, LoanSchemeSlabId)

End Sub

''' <summary>
''' Inserts inside the caller's transaction on the named connection and discards the generated id.
''' </summary>
Public Shared Sub Insert(c_loanschemeslab As c_LoanSchemeSlab, transaction As DbTransaction, connectionStringName As String)

            Insert(c_loanschemeslab, transaction, connectionStringName, 0)

End Sub


''' <summary>
''' Inserts inside the caller's transaction on the default connection and discards the generated id.
''' </summary>
Public Shared Sub Insert(c_loanschemeslab As c_LoanSchemeSlab, transaction As DbTransaction)

            Insert(c_loanschemeslab, transaction, String.Empty, 0)

End Sub

''' <summary>
''' Builds one INSERT that covers every column except LoanSchemeSlabId and binds each nullable
''' property as a typed parameter. It runs with ExecuteScalar so that the trailing select
''' scope_identity() hands back the new key. Unlike Update, a property that is Nothing is written as
''' NULL rather than skipped, so every listed column gets a value. LoanSchemeSlabId is assigned only
''' if execution succeeds; on an exception it keeps the caller's value.
''' </summary>
Public Shared Sub Insert(c_loanschemeslab As c_LoanSchemeSlab, transaction As DbTransaction, connectionStringName As String, ByRef LoanSchemeSlabId As Int32)

            ' Create the database object, using the default database service. 
            Dim db As Database

            ' A null or empty name selects the connection string named by ConfigManager, so every
            ' overload that passes String.Empty uses the configured default.
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As String = String.Empty
            Dim cmd As DbCommand
            Dim objparam As Object

            Dim sqlBuilder As New StringBuilder()

            ' The column list and the placeholder list below must keep the same order and count. A
            ' new column has to be added in both places and bound to a matching parameter further
            ' down.
            sqlBuilder.Append("insert into c_LoanSchemeSlab(")
            sqlBuilder.Append("[LoanSchemeId], [InterestRate], [PenalInterestRate], [EffectiveFrom], [EffectiveTo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [FromAmount], [ToAmount], [FromPeriod], [ToPeriod], [PeriodUnit], [PenalInterestRateAfterExpiry], [UnutilizedInterestRate]")
            sqlBuilder.Append(") values( ")
            ' BuildParameterName applies the provider's parameter prefix. The same call is
            ' repeated when binding, so the placeholder text and the parameter name always match.
            sqlBuilder.AppendFormat("{0}", db.BuildParameterName("LoanSchemeId"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("PenalInterestRate"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("EffectiveFrom"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("EffectiveTo"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("FromAmount"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("ToAmount"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("FromPeriod"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("ToPeriod"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("PeriodUnit"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("PenalInterestRateAfterExpiry"))
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("UnutilizedInterestRate"))
            sqlBuilder.Append(")")

            ' Part of the same batch, so ExecuteScalar returns the identity generated by this
            ' insert in this scope rather than one created by a trigger.
            sqlBuilder.Append(" select scope_identity()")


            sqlCommand = sqlBuilder.ToString()

            ' The statement carries only placeholders; every value reaches the database as a typed
            ' parameter.
            cmd = db.GetSqlStringCommand(sqlCommand)
            ' A missing value becomes DBNull.Value, the ADO.NET way to send SQL NULL. Present
            ' values are boxed into objparam as their underlying type.
            If c_loanschemeslab.LoanSchemeId.HasValue Then
                objparam = c_loanschemeslab.LoanSchemeId
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanSchemeId"), DbType.Int32, objparam)

            If c_loanschemeslab.InterestRate.HasValue Then
                objparam = c_loanschemeslab.InterestRate
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.[Decimal], objparam)

            If c_loanschemeslab.PenalInterestRate.HasValue Then
                objparam = c_loanschemeslab.PenalInterestRate
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRate"), DbType.[Decimal], objparam)

            ' Dates also treat DateTime.MinValue as unset, so a date holding MinValue inserts NULL
            ' rather than that far-past value. Numeric properties have no such check here, so
            ' Integer.MinValue or Decimal.MinValue is inserted as written.
            If c_loanschemeslab.EffectiveFrom.HasValue AndAlso c_loanschemeslab.EffectiveFrom.Value <> DateTime.MinValue Then
                objparam = c_loanschemeslab.EffectiveFrom
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EffectiveFrom"), DbType.DateTime, objparam)

            If c_loanschemeslab.EffectiveTo.HasValue AndAlso c_loanschemeslab.EffectiveTo.Value <> DateTime.MinValue Then
                objparam = c_loanschemeslab.EffectiveTo
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EffectiveTo"), DbType.DateTime, objparam)

            If c_loanschemeslab.CreatedBy.HasValue Then
                objparam = c_loanschemeslab.CreatedBy
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objparam)

            If c_loanschemeslab.CreatedOn.HasValue AndAlso c_loanschemeslab.CreatedOn.Value <> DateTime.MinValue Then
                objparam = c_loanschemeslab.CreatedOn
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objparam)

            If c_loanschemeslab.LastModifiedBy.HasValue Then
                objparam = c_loanschemeslab.LastModifiedBy
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objparam)

            If c_loanschemeslab.LastModifiedOn.HasValue AndAlso c_loanschemeslab.LastModifiedOn.Value <> DateTime.MinValue Then
                objparam = c_loanschemeslab.LastModifiedOn
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objparam)

            If c_loanschemeslab.FromAmount.HasValue Then
                objparam = c_loanschemeslab.FromAmount
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FromAmount"), DbType.[Decimal], objparam)

            If c_loanschemeslab.ToAmount.HasValue Then
                objparam = c_loanschemeslab.ToAmount
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ToAmount"), DbType.[Decimal], objparam)

            If c_loanschemeslab.FromPeriod.HasValue Then
                objparam = c_loanschemeslab.FromPeriod
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FromPeriod"), DbType.Int32, objparam)

            If c_loanschemeslab.ToPeriod.HasValue Then
                objparam = c_loanschemeslab.ToPeriod
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ToPeriod"), DbType.Int32, objparam)

            If c_loanschemeslab.PeriodUnit.HasValue Then
                objparam = c_loanschemeslab.PeriodUnit
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PeriodUnit"), DbType.Int32, objparam)

            If c_loanschemeslab.PenalInterestRateAfterExpiry.HasValue Then
                objparam = c_loanschemeslab.PenalInterestRateAfterExpiry
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRateAfterExpiry"), DbType.[Decimal], objparam)

            If c_loanschemeslab.UnutilizedInterestRate.HasValue Then
                objparam = c_loanschemeslab.UnutilizedInterestRate
            Else
                objparam = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("UnutilizedInterestRate"), DbType.[Decimal], objparam)

           
            Try
                If transaction Is Nothing Then
                    ' scope_identity yields a decimal value, which CInt narrows to Int32 for the
                    ' ByRef key.
                    LoanSchemeSlabId = CInt(db.ExecuteScalar(cmd))
                Else
                    ' With a transaction, the command joins the transaction's connection, so this
                    ' insert commits or rolls back with the caller's other work.
                    LoanSchemeSlabId = CInt(db.ExecuteScalar(cmd, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Connections are closed only for standalone calls. Inside a transaction the
                ' connection must stay open for later commands and the commit. The Nothing check
                ' covers a command that has no connection attached at this point.
                If transaction Is Nothing Then
                    If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try

End Sub
#End Region

#Region "Update Overloads"


    ''' <summary>
    ''' Updates the row identified by the entity's LoanSchemeSlabId, using the default connection
    ''' and no transaction. Returns the number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal c_loanschemeslab As c_LoanSchemeSlab) As Integer
        Return Update(c_loanschemeslab, Nothing, Nothing,String.Empty)
    End Function
    ''' <summary>
    ''' Key-based update inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal c_loanschemeslab As c_LoanSchemeSlab,transaction As DbTransaction) As Integer
        Return Update(c_loanschemeslab, Nothing, transaction,String.Empty)
    End Function
    ''' <summary>
    ''' Key-based update inside the caller's transaction on the named connection.
    ''' </summary>
    Public Shared Function Update(ByVal c_loanschemeslab As c_LoanSchemeSlab,transaction As DbTransaction,connectionStringName As String) As Integer
        Return Update(c_loanschemeslab, Nothing, transaction,connectionStringName)
    End Function
    ''' <summary>
    ''' Updates every row matching criteria, a raw SQL WHERE expression, with the entity's non-null
    ''' properties. On this path the entity's LoanSchemeSlabId is not used.
    ''' </summary>
    Public Shared Function Update(ByVal c_loanschemeslab As c_LoanSchemeSlab,criteria As String) As Integer
        Return Update(c_loanschemeslab,criteria, Nothing,String.Empty)
    End Function
    ''' <summary>
    ''' Criteria-based update through the named connection string, with no transaction.
    ''' </summary>
    Public Shared Function Update(ByVal c_loanschemeslab As c_LoanSchemeSlab,criteria As String,connectionStringName As String) As Integer
        Return Update(c_loanschemeslab,criteria, Nothing,connectionStringName)
    End Function
    ''' <summary>
    ''' Criteria-based update inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal c_loanschemeslab As c_LoanSchemeSlab,criteria As String,transaction As DbTransaction) As Integer
        Return Update(c_loanschemeslab,criteria,transaction,String.Empty)
    End Function

    Public Shared Function Update(ByVal c_loanschemeslab As c_LoanSchemeSlab, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

            ' Create the database object, using the default database service. 
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As String = String.Empty


            Dim sqlBuilder As New StringBuilder()

            ' A comma goes in front of an assignment only when the builder already holds one. This
            ' keeps the list valid for whichever subset of properties is present.
            If c_loanschemeslab.LoanSchemeId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("LoanSchemeId = {0}", db.BuildParameterName("LoanSchemeId"))
            End If

            If c_loanschemeslab.InterestRate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If

            If c_loanschemeslab.PenalInterestRate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("PenalInterestRate = {0}", db.BuildParameterName("PenalInterestRate"))
            End If

            If c_loanschemeslab.EffectiveFrom IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("EffectiveFrom = {0}", db.BuildParameterName("EffectiveFrom"))
            End If

            If c_loanschemeslab.EffectiveTo IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("EffectiveTo = {0}", db.BuildParameterName("EffectiveTo"))
            End If

            If c_loanschemeslab.CreatedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If c_loanschemeslab.CreatedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If c_loanschemeslab.LastModifiedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If c_loanschemeslab.LastModifiedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If c_loanschemeslab.FromAmount IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("FromAmount = {0}", db.BuildParameterName("FromAmount"))
            End If

            If c_loanschemeslab.ToAmount IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("ToAmount = {0}", db.BuildParameterName("ToAmount"))
            End If

            If c_loanschemeslab.FromPeriod IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("FromPeriod = {0}", db.BuildParameterName("FromPeriod"))
            End If

            If c_loanschemeslab.ToPeriod IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("ToPeriod = {0}", db.BuildParameterName("ToPeriod"))
            End If

            If c_loanschemeslab.PeriodUnit IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("PeriodUnit = {0}", db.BuildParameterName("PeriodUnit"))
            End If

            If c_loanschemeslab.PenalInterestRateAfterExpiry IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("PenalInterestRateAfterExpiry = {0}", db.BuildParameterName("PenalInterestRateAfterExpiry"))
            End If

            If c_loanschemeslab.UnutilizedInterestRate IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If

                sqlBuilder.AppendFormat("UnutilizedInterestRate = {0}", db.BuildParameterName("UnutilizedInterestRate"))
            End If

            ' Checked before the WHERE clause and the UPDATE prefix are added, so the length
            ' counts only SET assignments. An entity whose properties are all Nothing returns 0
            ' without contacting the database.
            If sqlBuilder.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the key column selects a single row. Otherwise criteria is placed
            ' verbatim as the WHERE text and may match many rows or none.
            If [String].IsNullOrEmpty(criteria) Then
                sqlBuilder.AppendFormat("  where  LoanSchemeSlabId = {0}", db.BuildParameterName("LoanSchemeSlabId"))
            Else
                sqlBuilder.AppendFormat(" where {0}", criteria)
            End If

        ' The prefix is inserted at position 0 only now, because the emptiness tests above depend
        ' on the builder holding nothing but assignments.
        sqlBuilder.Insert(0, "update c_LoanSchemeSlab set ")

            Dim cmd As DbCommand

            sqlCommand = sqlBuilder.ToString()

            ' The command text is fixed here; the loop below only attaches parameters, whose names
            ' must match the placeholders already in the text.
            cmd = db.GetSqlStringCommand(sqlCommand)

            ' This binding pass must test exactly the same Nothing conditions as the SET-building
            ' pass. A property bound without a placeholder, or a placeholder left unbound, makes
            ' the command fail.
            If c_loanschemeslab.LoanSchemeId IsNot Nothing Then
                ' Integer.MinValue is the sentinel that turns an Integer column to NULL. Any other
                ' value, including 0, is written as given.
                If c_loanschemeslab.LoanSchemeId.Value = Integer.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("LoanSchemeId"), System.Data.DbType.Int32, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("LoanSchemeId"), System.Data.DbType.Int32, c_loanschemeslab.LoanSchemeId)
                End If
            End If

            If c_loanschemeslab.InterestRate IsNot Nothing Then
                ' Decimal.MinValue is the sentinel for clearing a decimal column; for example,
                ' 0.00 is stored as zero, not NULL.
                If c_loanschemeslab.InterestRate.Value = Decimal.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), System.Data.DbType.[Decimal], DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), System.Data.DbType.[Decimal], c_loanschemeslab.InterestRate)
                End If
            End If

            If c_loanschemeslab.PenalInterestRate IsNot Nothing Then
                If c_loanschemeslab.PenalInterestRate.Value = Decimal.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRate"), System.Data.DbType.[Decimal], DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRate"), System.Data.DbType.[Decimal], c_loanschemeslab.PenalInterestRate)
                End If
            End If

            If c_loanschemeslab.EffectiveFrom IsNot Nothing Then
                ' Unlike Insert, where MinValue dates become NULL silently, here the MinValue
                ' check is the only way to clear a date, because Nothing skips the column.
                If c_loanschemeslab.EffectiveFrom.Value = DateTime.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("EffectiveFrom"), System.Data.DbType.DateTime, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("EffectiveFrom"), System.Data.DbType.DateTime, c_loanschemeslab.EffectiveFrom)
                End If
            End If

            If c_loanschemeslab.EffectiveTo IsNot Nothing Then
                If c_loanschemeslab.EffectiveTo.Value = DateTime.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("EffectiveTo"), System.Data.DbType.DateTime, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("EffectiveTo"), System.Data.DbType.DateTime, c_loanschemeslab.EffectiveTo)
                End If
            End If

            If c_loanschemeslab.CreatedBy IsNot Nothing Then
                If c_loanschemeslab.CreatedBy.Value = Integer.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, c_loanschemeslab.CreatedBy)
                End If
            End If

            If c_loanschemeslab.CreatedOn IsNot Nothing Then
                If c_loanschemeslab.CreatedOn.Value = DateTime.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, c_loanschemeslab.CreatedOn)
                End If
            End If

            If c_loanschemeslab.LastModifiedBy IsNot Nothing Then
                If c_loanschemeslab.LastModifiedBy.Value = Integer.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, c_loanschemeslab.LastModifiedBy)
                End If
            End If

            If c_loanschemeslab.LastModifiedOn IsNot Nothing Then
                If c_loanschemeslab.LastModifiedOn.Value = DateTime.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, c_loanschemeslab.LastModifiedOn)
                End If
            End If

            If c_loanschemeslab.FromAmount IsNot Nothing Then
                If c_loanschemeslab.FromAmount.Value = Decimal.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("FromAmount"), System.Data.DbType.[Decimal], DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("FromAmount"), System.Data.DbType.[Decimal], c_loanschemeslab.FromAmount)
                End If
            End If

            If c_loanschemeslab.ToAmount IsNot Nothing Then
                If c_loanschemeslab.ToAmount.Value = Decimal.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("ToAmount"), System.Data.DbType.[Decimal], DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("ToAmount"), System.Data.DbType.[Decimal], c_loanschemeslab.ToAmount)
                End If
            End If

            If c_loanschemeslab.FromPeriod IsNot Nothing Then
                If c_loanschemeslab.FromPeriod.Value = Integer.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("FromPeriod"), System.Data.DbType.Int32, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("FromPeriod"), System.Data.DbType.Int32, c_loanschemeslab.FromPeriod)
                End If
            End If

            If c_loanschemeslab.ToPeriod IsNot Nothing Then
                If c_loanschemeslab.ToPeriod.Value = Integer.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("ToPeriod"), System.Data.DbType.Int32, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("ToPeriod"), System.Data.DbType.Int32, c_loanschemeslab.ToPeriod)
                End If
            End If

            If c_loanschemeslab.PeriodUnit IsNot Nothing Then
                If c_loanschemeslab.PeriodUnit.Value = Integer.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("PeriodUnit"), System.Data.DbType.Int32, DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("PeriodUnit"), System.Data.DbType.Int32, c_loanschemeslab.PeriodUnit)
                End If
            End If

            If c_loanschemeslab.PenalInterestRateAfterExpiry IsNot Nothing Then
                If c_loanschemeslab.PenalInterestRateAfterExpiry.Value = Decimal.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRateAfterExpiry"), System.Data.DbType.[Decimal], DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRateAfterExpiry"), System.Data.DbType.[Decimal], c_loanschemeslab.PenalInterestRateAfterExpiry)
                End If
            End If

            If c_loanschemeslab.UnutilizedInterestRate IsNot Nothing Then
                If c_loanschemeslab.UnutilizedInterestRate.Value = Decimal.MinValue Then
                       db.AddInParameter(cmd, db.BuildParameterName("UnutilizedInterestRate"), System.Data.DbType.[Decimal], DBNull.Value)
                Else
                     db.AddInParameter(cmd, db.BuildParameterName("UnutilizedInterestRate"), System.Data.DbType.[Decimal], c_loanschemeslab.UnutilizedInterestRate)
                End If
            End If

            ' The key parameter is added only when the default WHERE clause is in use, matching
            ' the placeholder above. Criteria text therefore cannot refer to a LoanSchemeSlabId
            ' parameter.
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("LoanSchemeSlabId"), DbType.Int32, c_loanschemeslab.LoanSchemeSlabId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows changed, which is 0 when the key
                    ' or criteria matched nothing.
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Same rule as in Insert: only a call made without a transaction closes the
                ' connection.
                If transaction Is Nothing Then
                    If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
    End Function
#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the row whose key equals the entity's LoanSchemeSlabId, using the default
    ''' connection. The entity's other properties are not read.
    ''' </summary>
    Public Shared Function Delete(ByVal c_loanschemeslab As c_LoanSchemeSlab) As Integer
       Return  Delete(c_loanschemeslab,Nothing,Nothing,String.Empty)
    End Function
    ''' <summary>
    ''' Key-based delete inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Delete(ByVal c_loanschemeslab As c_LoanSchemeSlab,transaction As DbTransaction) As Integer
       Return  Delete(c_loanschemeslab,Nothing,transaction,String.Empty)
    End Function
    ''' <summary>
    ''' Key-based delete inside the caller's transaction on the named connection.
    ''' </summary>
    Public Shared Function Delete(ByVal c_loanschemeslab As c_LoanSchemeSlab,transaction As DbTransaction,connectionStringName As String) As Integer
       Return  Delete(c_loanschemeslab,Nothing,transaction,connectionStringName)
    End Function
 
 
 
    ''' <summary>
    ''' Deletes every row matching the raw WHERE expression criteria. No entity is needed, because
    ''' the key parameter is never read on this path.
    ''' </summary>
    Public Shared Function Delete(criteria As String) As Integer
       Return  Delete(Nothing,criteria, Nothing,String.Empty)
    End Function
    ''' <summary>
    ''' Criteria-based delete through the named connection string, with no transaction.
    ''' </summary>
    Public Shared Function Delete(criteria As String,connectionStringName As String) As Integer
       Return  Delete(Nothing,criteria, Nothing,connectionStringName)
    End Function
    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Delete(criteria As String,transaction As DbTransaction) As Integer
       Return  Delete(Nothing,criteria,transaction,String.Empty)
    End Function
    ''' <summary>
    ''' Builds a DELETE whose WHERE clause is either the key placeholder or the caller's criteria
    ''' text. When criteria is null or empty, the entity must be supplied, because its
    ''' LoanSchemeSlabId is read to bind the key. Non-empty criteria takes priority and the entity
    ''' is ignored. Returns the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal c_loanschemeslab As c_LoanSchemeSlab, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

            ' Create the database object, using the default database service. 
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlBuilder As New StringBuilder()
            sqlBuilder.AppendFormat("delete from c_LoanSchemeSlab")
            ' Every path adds a WHERE clause. The builder never produces an unfiltered delete,
            ' although criteria text such as 1 = 1 would still match every row.
            If [String].IsNullOrEmpty(criteria) Then

                sqlBuilder.AppendFormat(" where LoanSchemeSlabId =  {0}", db.BuildParameterName("LoanSchemeSlabId"))
            Else
                sqlBuilder.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlBuilder.ToString())

            ' Bound under the same condition that chose the key placeholder, so the parameter
            ' exists exactly when the SQL refers to it.
            If [String].IsNullOrEmpty(criteria) Then
                 db.AddInParameter(cmd, db.BuildParameterName("LoanSchemeSlabId"), DbType.Int32, c_loanschemeslab.LoanSchemeSlabId)
            End If
           
            Try
                 If transaction Is Nothing Then
                     Return db.ExecuteNonQuery(cmd)
                 Else
                    Return  db.ExecuteNonQuery(cmd, transaction)
                 End If
                 
            Catch ex As Exception
           
                Throw ex
            Finally
                ' The connection is closed only when this call owns it, mirroring Insert and
                ' Update.
                If transaction Is Nothing Then
                    If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
    End Function
#End Region

#Region "Generic Get Collection By CriteriaMethod"

''' <summary>
''' Selects all columns, optionally filtered by criteria appended as raw WHERE text, and turns the
''' rows into entities through BuildList. Null or empty criteria returns the whole table. No match
''' returns an empty list, not Nothing.
''' </summary>
Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of c_LoanSchemeSlab)

            Dim strSql As String = "select * from c_LoanSchemeSlab"

            If Not [String].IsNullOrEmpty(criteria) Then
                ' Criteria is SQL text, not a parameter, so values inside it must be formatted and
                ' quoted by the caller, as RetrieveByKey does for an integer.
                strSql += " where " + criteria
            End If

            ' Create the database object, using the default database service. 
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dataReader As DbDataReader = Nothing

            Try

                ' The cast is needed because BuildList takes a DbDataReader while ExecuteReader
                ' returns the interface type.
                dataReader = CType(db.ExecuteReader(CommandType.Text, strSql), DbDataReader)

                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' The Finally block closes the reader on every path, including when BuildList
                ' throws partway through the rows.
                If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
               
            End Try

End Function


    ''' <summary>
    ''' Returns every row in the table through the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of c_LoanSchemeSlab)

        Return Retrieve(String.Empty,String.Empty)

    End Function

    ''' <summary>
    ''' Filters with criteria on the default connection.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String) As List(Of c_LoanSchemeSlab)

        Return Retrieve(criteria,String.Empty)

    End Function

#End Region
    
#Region "GetByKey Method"

    ''' <summary>
    ''' Retrieves one slab by formatting its id into criteria text; for example, 42 becomes
    ''' LoanSchemeSlabId = 42. Returns Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(loanschemeslabid As Int32,connectionStringName As string) As c_LoanSchemeSlab


           Dim returnList As List(Of c_LoanSchemeSlab) = Retrieve(string.Format("LoanSchemeSlabId = {0}",loanschemeslabid),connectionStringName)

        If returnList.Count = 0 Then
            Return Nothing
        End If

        ' When more than one row matched, only the first in reader order is returned.
        Return returnList(0)

    End Function

       ''' <summary>
       ''' Key lookup on the default connection string.
       ''' </summary>
       Public Shared Function RetrieveByKey(loanschemeslabid As Int32) As c_LoanSchemeSlab


        Return RetrieveByKey(loanschemeslabid,String.Empty)

    End Function
#End Region
    
#Region "Build List Method"

    ''' <summary>
    ''' Reads the reader to its end, creating one entity per row and copying each column by name.
    ''' Every column read here must be present in the result, or the indexer throws; the select * in
    ''' Retrieve provides them all. A DBNull column leaves the property at whatever value a new
    ''' entity already has. The caller owns the reader and closes it.
    ''' </summary>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of c_LoanSchemeSlab)
        Dim c_loanschemeslabList As New List(Of c_LoanSchemeSlab)()

        Do While dataReader.Read()
            Dim c_loanschemeslab As New c_LoanSchemeSlab()

            ' IsDBNull is tested before converting, because CInt, CDec and CDate throw on
            ' DBNull.Value.
            If Not IsDBNull(dataReader("LoanSchemeSlabId")) Then
                c_loanschemeslab.LoanSchemeSlabId = CInt(dataReader("LoanSchemeSlabId"))
            End If

            If Not IsDBNull(dataReader("LoanSchemeId")) Then
                c_loanschemeslab.LoanSchemeId = CInt(dataReader("LoanSchemeId"))
            End If

            If Not IsDBNull(dataReader("InterestRate")) Then
                ' CDec converts whichever numeric type the provider returns for the column into
                ' Decimal.
                c_loanschemeslab.InterestRate = CDec(dataReader("InterestRate"))
            End If

            If Not IsDBNull(dataReader("PenalInterestRate")) Then
                c_loanschemeslab.PenalInterestRate = CDec(dataReader("PenalInterestRate"))
            End If

            If Not IsDBNull(dataReader("EffectiveFrom")) Then
                ' CDate accepts the provider's date value directly. No MinValue sentinel is
                ' applied on reading, so a stored date comes back exactly as stored.
                c_loanschemeslab.EffectiveFrom = CDate(dataReader("EffectiveFrom"))
            End If

            If Not IsDBNull(dataReader("EffectiveTo")) Then
                c_loanschemeslab.EffectiveTo = CDate(dataReader("EffectiveTo"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                c_loanschemeslab.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                c_loanschemeslab.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                c_loanschemeslab.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                c_loanschemeslab.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            If Not IsDBNull(dataReader("FromAmount")) Then
                c_loanschemeslab.FromAmount = CDec(dataReader("FromAmount"))
            End If

            If Not IsDBNull(dataReader("ToAmount")) Then
                c_loanschemeslab.ToAmount = CDec(dataReader("ToAmount"))
            End If

            If Not IsDBNull(dataReader("FromPeriod")) Then
                c_loanschemeslab.FromPeriod = CInt(dataReader("FromPeriod"))
            End If

            If Not IsDBNull(dataReader("ToPeriod")) Then
                c_loanschemeslab.ToPeriod = CInt(dataReader("ToPeriod"))
            End If

            If Not IsDBNull(dataReader("PeriodUnit")) Then
                c_loanschemeslab.PeriodUnit = CInt(dataReader("PeriodUnit"))
            End If

            If Not IsDBNull(dataReader("PenalInterestRateAfterExpiry")) Then
                c_loanschemeslab.PenalInterestRateAfterExpiry = CDec(dataReader("PenalInterestRateAfterExpiry"))
            End If

            If Not IsDBNull(dataReader("UnutilizedInterestRate")) Then
                c_loanschemeslab.UnutilizedInterestRate = CDec(dataReader("UnutilizedInterestRate"))
            End If

            c_loanschemeslabList.Add(c_loanschemeslab)
        Loop

        Return c_loanschemeslabList
        End Function
#End Region


    ''' <summary>
    ''' Converts DataTable rows to entities by reflection: for each row, every public property of
    ''' c_LoanSchemeSlab is set from the column of the same name. The table needs a column for every
    ''' property, and each value must already have a type the property accepts, because SetValue
    ''' does no conversion. An empty table returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of c_LoanSchemeSlab)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim dataRow As DataRow
        Dim c_loanschemeslabList As New List(Of c_LoanSchemeSlab)()
        ' This first instance serves only to read the property list once; the loop replaces it
        ' with a new entity for each row.
        Dim c_loanschemeslab As New c_LoanSchemeSlab()
        Dim props As System.Reflection.PropertyInfo() = c_loanschemeslab.[GetType]().GetProperties()
        For counter As Integer = 0 To dt.Rows.Count - 1
            dataRow = dt.Rows(counter)
            c_loanschemeslab = New c_LoanSchemeSlab()
            For Each prop As System.Reflection.PropertyInfo In props
                ' DBNull becomes Nothing, which a nullable property stores as having no value.
                If dataRow(prop.Name) Is DBNull.Value Then
                    prop.SetValue(c_loanschemeslab, Nothing, Nothing)
                Else
                    prop.SetValue(c_loanschemeslab, dataRow(prop.Name), Nothing)
                End If
            Next
            c_loanschemeslabList.Add(c_loanschemeslab)
        Next
        c_loanschemeslab = Nothing
        props = Nothing
        Return c_loanschemeslabList

    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns mirror the public properties of the first item's runtime
    ''' type, then adds one row per entity. An empty list returns Nothing instead of an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(c_loanschemeslabList As List(Of c_LoanSchemeSlab)) As DataTable
        If c_loanschemeslabList.Count = 0 Then
            Return Nothing
        End If


        Dim dataRow As DataRow
        Dim props As System.Reflection.PropertyInfo() = c_loanschemeslabList(0).[GetType]().GetProperties()
        Dim dataTable As New DataTable()
        Dim counter As Integer = 0
        Do While counter < props.Length
            Dim prop As System.Reflection.PropertyInfo = props(counter)

            ' A generic property type is reduced to its type argument, because a DataColumn cannot
            ' hold a Nullable type. For Nullable(Of Int32), the type name
            ' System.Nullable`1[System.Int32] is cut from the first [ and stripped of brackets,
            ' leaving System.Int32. Type.GetType then resolves that name without throwing and
            ' ignoring case.
            If prop.PropertyType.IsGenericType Then
                dataTable.Columns.Add(New DataColumn(prop.Name, System.Type.[GetType](prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
            counter += 1
        Loop
        ' The counter is reset so the same variable can walk the entity list after walking the
        ' properties.
        counter = 0
        Do While counter < c_loanschemeslabList.Count
            Dim c_loanschemeslab As c_LoanSchemeSlab = c_loanschemeslabList(counter)
            dataRow = dataTable.NewRow()
            For Each prop As System.Reflection.PropertyInfo In props
                ' Nothing is stored as DBNull.Value so the row will accept it. A nullable that
                ' holds a value is boxed as its underlying type, which matches the column type
                ' chosen above.
                If prop.GetValue(c_loanschemeslab, Nothing) Is Nothing Then
                    dataRow(prop.Name) = DBNull.Value
                Else
                    dataRow(prop.Name) = prop.GetValue(c_loanschemeslab, Nothing)
                End If
            Next
            ' NewRow only creates a row that follows the table's schema; the row becomes part of
            ' the table only when it is added here.
            dataTable.Rows.Add(dataRow)
            counter += 1
        Loop
        dataRow = Nothing
        props = Nothing
        Return dataTable

    End Function

End Class
End Namespace
