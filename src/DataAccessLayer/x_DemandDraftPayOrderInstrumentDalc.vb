#Region " Namespaces "

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' The base class that provides database manipulation functionality for the 'x_DemandDraftPayOrderInstrument' table. 
    ''' </summary>
    Public Class x_DemandDraftPayOrderInstrumentDalc
#Region " AppLogic - Insert "

        ''' <Summary>
        ''' Insert a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be inserted.</param>
        ''' <remarks>An exception is thrown for any error during insert.</remarks>
        Public Shared Sub Insert(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument)

            Dim DemandDraftPayOrderInstrumentId As Int32 = 0
            Insert(x_demanddraftpayorderinstrument, Nothing, String.Empty, DemandDraftPayOrderInstrumentId)

        End Sub

        ''' <Summary>
        ''' Insert a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be inserted.</param>
        ''' <param name="connectionStringName">The connection string specified in the app.config to be used</param>
        ''' <remarks>An exception is thrown for any error during insert.</remarks>
        Public Shared Sub Insert(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal connectionStringName As String)

            Dim DemandDraftPayOrderInstrumentId As Int32 = 0
            Insert(x_demanddraftpayorderinstrument, Nothing, connectionStringName, DemandDraftPayOrderInstrumentId)

        End Sub

        ''' <Summary>
        ''' Insert a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be inserted.</param>
        ''' <param name="DemandDraftPayOrderInstrumentId">The output value of this object will be returned into this parameter.</param>
        ''' <remarks>An exception is thrown for any error during insert.</remarks>
        Public Shared Sub Insert(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByRef DemandDraftPayOrderInstrumentId As Int32)
            Insert(x_demanddraftpayorderinstrument, Nothing, String.Empty, DemandDraftPayOrderInstrumentId)

        End Sub

        ''' <Summary>
        ''' Insert a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be inserted.</param>
        ''' <param name="connectionStringName">The connection string specified in the app.config to be used</param>
        ''' <param name="DemandDraftPayOrderInstrumentId">The output value of this object will be returned into this parameter.</param>
        ''' <remarks>An exception is thrown for any error during insert.</remarks>
        Public Shared Sub Insert(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal connectionStringName As String, ByRef DemandDraftPayOrderInstrumentId As Int32)
            Insert(x_demanddraftpayorderinstrument, Nothing, connectionStringName, DemandDraftPayOrderInstrumentId)

        End Sub

        ''' <Summary>
        ''' Insert a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be inserted.</param>
        ''' <param name="transaction">The transaction object to execute the command with.</param>
        ''' <param name="DemandDraftPayOrderInstrumentId">The output value of this object will be returned into this parameter.</param>
        ''' <remarks>An exception is thrown for any error during insert.</remarks>
        Public Shared Sub Insert(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal transaction As DbTransaction, ByRef DemandDraftPayOrderInstrumentId As Int32)
            Insert(x_demanddraftpayorderinstrument, transaction, String.Empty, DemandDraftPayOrderInstrumentId)

        End Sub

        ''' <Summary>
        ''' Insert a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be inserted.</param>
        ''' <param name="transaction">The transaction object to execute the command with.</param>
        ''' <param name="connectionStringName">The connection string specified in the app.config to be used</param>
        ''' <remarks>An exception is thrown for any error during insert.</remarks>
        Public Shared Sub Insert(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim DemandDraftPayOrderInstrumentId As Int32 = 0
            Insert(x_demanddraftpayorderinstrument, transaction, connectionStringName, DemandDraftPayOrderInstrumentId)

        End Sub

        ''' <Summary>
        ''' Insert a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be inserted.</param>
        ''' <param name="transaction">The transaction object to execute the command with.</param>
        ''' <remarks>An exception is thrown for any error during insert.</remarks>
        Public Shared Sub Insert(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal transaction As DbTransaction)

            Dim DemandDraftPayOrderInstrumentId As Int32 = 0
            Insert(x_demanddraftpayorderinstrument, transaction, String.Empty, DemandDraftPayOrderInstrumentId)

        End Sub

        ''' <Summary>
        ''' Insert a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be inserted.</param>
        ''' <param name="transaction">The transaction object to execute the command with.</param>
        ''' <param name="connectionStringName">The connection string specified in the app.config to be used</param>
        ''' <param name="DemandDraftPayOrderInstrumentId">The output value of this object will be returned into this parameter.</param>
        ''' <remarks>An exception is thrown for any error during insert.</remarks>
        Public Shared Sub Insert(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DemandDraftPayOrderInstrumentId As Int32)


            ' create a Database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim cmd As DbCommand
            Dim value As Object

            Dim strSql As New StringBuilder
            strSql.Append("insert into x_DemandDraftPayOrderInstrument(")
            strSql.Append("[AccountHeadId], [IsDDSeries], [InstrumentNumber], [IsUsed], [IsReconciled], [IsDiscarded], [IsPrinted], [IsStopPayment], [ReconciledDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            strSql.Append(") values( ")
            strSql.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("IsDDSeries"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("InstrumentNumber"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("IsUsed"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("IsReconciled"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("IsDiscarded"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("IsPrinted"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("IsStopPayment"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("ReconciledDate"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            strSql.Append(")")
            strSql.Append(" select scope_identity()")

            cmd = db.GetSqlStringCommand(strSql.ToString())

            If x_demanddraftpayorderinstrument.AccountHeadId IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.AccountHeadId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, value)

            If x_demanddraftpayorderinstrument.IsDDSeries IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.IsDDSeries
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsDDSeries"), DbType.Boolean, value)

            If x_demanddraftpayorderinstrument.InstrumentNumber IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.InstrumentNumber
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InstrumentNumber"), DbType.Int32, value)

            If x_demanddraftpayorderinstrument.IsUsed IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.IsUsed
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsUsed"), DbType.Boolean, value)

            If x_demanddraftpayorderinstrument.IsReconciled IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.IsReconciled
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsReconciled"), DbType.Boolean, value)

            If x_demanddraftpayorderinstrument.IsDiscarded IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.IsDiscarded
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsDiscarded"), DbType.Boolean, value)

            If x_demanddraftpayorderinstrument.IsPrinted IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.IsPrinted
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsPrinted"), DbType.Boolean, value)

            If x_demanddraftpayorderinstrument.IsStopPayment IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.IsStopPayment
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsStopPayment"), DbType.Boolean, value)

            If x_demanddraftpayorderinstrument.ReconciledDate IsNot Nothing AndAlso x_demanddraftpayorderinstrument.ReconciledDate.Value <> DateTime.MinValue Then
                value = x_demanddraftpayorderinstrument.ReconciledDate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ReconciledDate"), DbType.DateTime, value)

            If x_demanddraftpayorderinstrument.CreatedBy IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.CreatedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

            If x_demanddraftpayorderinstrument.CreatedOn IsNot Nothing AndAlso x_demanddraftpayorderinstrument.CreatedOn.Value <> DateTime.MinValue Then
                value = x_demanddraftpayorderinstrument.CreatedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

            If x_demanddraftpayorderinstrument.LastModifiedBy IsNot Nothing Then
                value = x_demanddraftpayorderinstrument.LastModifiedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

            If x_demanddraftpayorderinstrument.LastModifiedOn IsNot Nothing AndAlso x_demanddraftpayorderinstrument.LastModifiedOn.Value <> DateTime.MinValue Then
                value = x_demanddraftpayorderinstrument.LastModifiedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)


            Try
                If transaction Is Nothing Then
                    DemandDraftPayOrderInstrumentId = CInt(db.ExecuteScalar(cmd))
                Else
                    DemandDraftPayOrderInstrumentId = CInt(db.ExecuteScalar(cmd, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then cmd.Connection.Close()
                End If
            End Try

        End Sub

#End Region

#Region " AppLogic - Update "

        ''' <Summary>
        ''' Update a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be updated.</param>
        ''' <remarks>An exception is thrown for any error during update.</remarks>
        Public Shared Function Update(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument) As Integer

            ' execute the next overload and return count of affected records
            Dim count As Integer = Update(x_demanddraftpayorderinstrument, Nothing, Nothing, String.Empty)
            Return count

        End Function

        ''' <Summary>
        ''' Update a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be updated.</param>
        ''' <param name="transaction">The transaction object to execute the command</param>
        ''' <remarks>An exception is thrown for any error during update.</remarks>
        Public Shared Function Update(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal transaction As DbTransaction) As Integer

            ' execute the next overload and return count of affected records
            Dim count As Integer = Update(x_demanddraftpayorderinstrument, Nothing, transaction, String.Empty)
            Return count

        End Function

        ''' <Summary>
        ''' Update a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be updated.</param>
        ''' <param name="transaction">The transaction object to execute the command</param>
        ''' <param name="connectionStringName">The connection string specified in the app.config to be used</param>
        ''' <remarks>An exception is thrown for any error during update.</remarks>
        Public Shared Function Update(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'execute the  next overload and return count of affected records
            Dim count As Integer = Update(x_demanddraftpayorderinstrument, Nothing, transaction, connectionStringName)
            Return count

        End Function

        ''' <Summary>
        ''' Update a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be updated.</param>
        ''' <param name="criteria">A string that holds the search criteria built</param>
        ''' <remarks>An exception is thrown for any error during update.</remarks>
        Public Shared Function Update(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal criteria As String) As Integer

            'execute the  next overload and return count of affected records
            Dim count As Integer = Update(x_demanddraftpayorderinstrument, criteria, Nothing, String.Empty)
            Return count

        End Function

        ''' <Summary>
        ''' Update a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be updated.</param>
        ''' <param name="criteria">A string that holds the search criteria built</param>
        ''' <param name="connectionStringName">The connection string specified in the app.config to be used</param>
        ''' <remarks>An exception is thrown for any error during update.</remarks>
        Public Shared Function Update(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            'execute the  next overload and return count of affected records
            Dim count As Integer = Update(x_demanddraftpayorderinstrument, criteria, Nothing, connectionStringName)
            Return count

        End Function

        ''' <Summary>
        ''' Update a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be updated.</param>
        ''' <param name="criteria">A string that holds the search criteria built</param>
        ''' <param name="transaction">The transaction object to execute the command</param>
        ''' <remarks>An exception is thrown for any error during update.</remarks>
        Public Shared Function Update(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            'execute the  next overload and return count of affected records
            Dim count As Integer = Update(x_demanddraftpayorderinstrument, criteria, transaction, String.Empty)
            Return count

        End Function

        ''' <Summary>
        ''' Update a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be updated.</param>
        ''' <param name="criteria">A string that holds the search criteria built</param>
        ''' <param name="transaction">The transaction object to execute the command</param>
        ''' <param name="connectionStringName">The connection string specified in the app.config to be used</param>
        ''' <remarks>An exception is thrown for any error during update.</remarks>
        Public Shared Function Update(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' create a Database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim cmd As DbCommand

            Dim strSql As New StringBuilder
            ' build the update sql


            If x_demanddraftpayorderinstrument.AccountHeadId IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

            If x_demanddraftpayorderinstrument.IsDDSeries IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("IsDDSeries = {0}", db.BuildParameterName("IsDDSeries"))
            End If

            If x_demanddraftpayorderinstrument.InstrumentNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("InstrumentNumber = {0}", db.BuildParameterName("InstrumentNumber"))
            End If

            If x_demanddraftpayorderinstrument.IsUsed IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("IsUsed = {0}", db.BuildParameterName("IsUsed"))
            End If

            If x_demanddraftpayorderinstrument.IsReconciled IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("IsReconciled = {0}", db.BuildParameterName("IsReconciled"))
            End If

            If x_demanddraftpayorderinstrument.IsDiscarded IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("IsDiscarded = {0}", db.BuildParameterName("IsDiscarded"))
            End If

            If x_demanddraftpayorderinstrument.IsPrinted IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("IsPrinted = {0}", db.BuildParameterName("IsPrinted"))
            End If

            If x_demanddraftpayorderinstrument.IsStopPayment IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("IsStopPayment = {0}", db.BuildParameterName("IsStopPayment"))
            End If

            If x_demanddraftpayorderinstrument.ReconciledDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("ReconciledDate = {0}", db.BuildParameterName("ReconciledDate"))
            End If

            If x_demanddraftpayorderinstrument.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_demanddraftpayorderinstrument.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_demanddraftpayorderinstrument.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_demanddraftpayorderinstrument.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(strSql.ToString) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If strSql.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                strSql.AppendFormat("  where  DemandDraftPayOrderInstrumentId = {0}", db.BuildParameterName("DemandDraftPayOrderInstrumentId"))
            Else
                strSql.AppendFormat(" where {0}", criteria)
            End If

            strSql.Insert(0, "update x_DemandDraftPayOrderInstrument set ")

            cmd = db.GetSqlStringCommand(strSql.ToString)


            If x_demanddraftpayorderinstrument.AccountHeadId IsNot Nothing Then
                If x_demanddraftpayorderinstrument.AccountHeadId = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_demanddraftpayorderinstrument.AccountHeadId)
                End If
            End If

            If x_demanddraftpayorderinstrument.IsDDSeries IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsDDSeries"), DbType.Boolean, x_demanddraftpayorderinstrument.IsDDSeries)
            End If

            If x_demanddraftpayorderinstrument.InstrumentNumber IsNot Nothing Then
                If x_demanddraftpayorderinstrument.InstrumentNumber = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InstrumentNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InstrumentNumber"), DbType.Int32, x_demanddraftpayorderinstrument.InstrumentNumber)
                End If
            End If

            If x_demanddraftpayorderinstrument.IsUsed IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsUsed"), DbType.Boolean, x_demanddraftpayorderinstrument.IsUsed)
            End If

            If x_demanddraftpayorderinstrument.IsReconciled IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsReconciled"), DbType.Boolean, x_demanddraftpayorderinstrument.IsReconciled)
            End If

            If x_demanddraftpayorderinstrument.IsDiscarded IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsDiscarded"), DbType.Boolean, x_demanddraftpayorderinstrument.IsDiscarded)
            End If

            If x_demanddraftpayorderinstrument.IsPrinted IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsPrinted"), DbType.Boolean, x_demanddraftpayorderinstrument.IsPrinted)
            End If

            If x_demanddraftpayorderinstrument.IsStopPayment IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsStopPayment"), DbType.Boolean, x_demanddraftpayorderinstrument.IsStopPayment)
            End If

            If x_demanddraftpayorderinstrument.ReconciledDate IsNot Nothing Then
                If x_demanddraftpayorderinstrument.ReconciledDate.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ReconciledDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ReconciledDate"), DbType.DateTime, x_demanddraftpayorderinstrument.ReconciledDate)
                End If
            End If

            If x_demanddraftpayorderinstrument.CreatedBy IsNot Nothing Then
                If x_demanddraftpayorderinstrument.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_demanddraftpayorderinstrument.CreatedBy)
                End If
            End If

            If x_demanddraftpayorderinstrument.CreatedOn IsNot Nothing Then
                If x_demanddraftpayorderinstrument.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_demanddraftpayorderinstrument.CreatedOn)
                End If
            End If

            If x_demanddraftpayorderinstrument.LastModifiedBy IsNot Nothing Then
                If x_demanddraftpayorderinstrument.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_demanddraftpayorderinstrument.LastModifiedBy)
                End If
            End If

            If x_demanddraftpayorderinstrument.LastModifiedOn IsNot Nothing Then
                If x_demanddraftpayorderinstrument.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_demanddraftpayorderinstrument.LastModifiedOn)
                End If
            End If


            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("DemandDraftPayOrderInstrumentId"), DbType.Int32, x_demanddraftpayorderinstrument.DemandDraftPayOrderInstrumentId)
            End If

            Try
                Dim recordsAffected As Integer = 0
                If transaction Is Nothing Then
                    recordsAffected = db.ExecuteNonQuery(cmd)
                Else
                    recordsAffected = db.ExecuteNonQuery(cmd, transaction)
                End If
                Return recordsAffected
            Catch ex As Exception
                Throw ex
            Finally
                'Close connection
                If transaction Is Nothing Then
                    If (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then cmd.Connection.Close()
                End If
            End Try

        End Function

#End Region

#Region " AppLogic - Delete "

        ''' <Summary>
        ''' Delete a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <remarks>An exception is thrown for any error during delete.</remarks>
        Public Shared Function Delete(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument) As Integer

            Dim count As Integer = Delete(x_demanddraftpayorderinstrument, Nothing, Nothing, String.Empty)
            Return count

        End Function

        ''' <Summary>
        ''' Delete a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <remarks>An exception is thrown for any error during delete.</remarks>
        Public Shared Function Delete(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal transaction As DbTransaction) As Integer

            Dim count As Integer = Delete(x_demanddraftpayorderinstrument, Nothing, transaction, String.Empty)
            Return count

        End Function

        ''' <Summary>
        ''' Delete a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <remarks>An exception is thrown for any error during delete.</remarks>
        Public Shared Function Delete(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim count As Integer = Delete(x_demanddraftpayorderinstrument, Nothing, transaction, connectionStringName)
            Return count

        End Function

        ''' <Summary>
        ''' Delete a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <remarks>An exception is thrown for any error during delete.</remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Dim count As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return count

        End Function

        ''' <Summary>
        ''' Delete a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <remarks>An exception is thrown for any error during delete.</remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Dim count As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return count

        End Function

        ''' <Summary>
        ''' Delete a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        ''' <remarks>An exception is thrown for any error during delete.</remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Dim count As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return count

        End Function


        ''' <Summary>
        ''' Delete a x_DemandDraftPayOrderInstrument object into the table
        ''' </Summary>
        '''<param name="x_demanddraftpayorderinstrument">The x_DemandDraftPayOrderInstrument object to be deleted.</param>
        ''' <param name="transaction">The transaction object to execute the command with.</param>
        ''' <remarks>An exception is thrown for any error during delete.</remarks>
        Public Shared Function Delete(ByVal x_demanddraftpayorderinstrument As x_DemandDraftPayOrderInstrument, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' create a Database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' build the delete sql
            Dim cmd As DbCommand
            Dim strSql As New StringBuilder
            strSql.AppendFormat("delete from x_DemandDraftPayOrderInstrument")
            If String.IsNullOrEmpty(criteria) Then
                strSql.AppendFormat(" where DemandDraftPayOrderInstrumentId =  {0}", db.BuildParameterName("DemandDraftPayOrderInstrumentId"))
            Else
                strSql.AppendFormat(" where {0}", criteria)
            End If
            cmd = db.GetSqlStringCommand(strSql.ToString())


            ' add parameters for where clause
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("DemandDraftPayOrderInstrumentId"), DbType.Int32, x_demanddraftpayorderinstrument.DemandDraftPayOrderInstrumentId)
            End If

            Try
                Dim recordsAffected As Integer = 0
                If transaction Is Nothing Then
                    recordsAffected = db.ExecuteNonQuery(cmd)
                Else
                    recordsAffected = db.ExecuteNonQuery(cmd, transaction)
                End If
                Return recordsAffected
            Catch ex As Exception
                Throw ex
            Finally
                'Close connection
                If transaction Is Nothing Then
                    If (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then cmd.Connection.Close()
                End If
            End Try

        End Function

#End Region

#Region " AppLogic - Retrieve "

        ''' <Summary>
        ''' Retrieves rows from the table that match the criteria
        ''' </Summary>
        ''' <remarks></remarks>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_DemandDraftPayOrderInstrument)

            ' build the select sql string
            Dim sqlCommand As String = "select * from x_DemandDraftPayOrderInstrument"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " & criteria
            End If

            ' create a Database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dataReader As DbDataReader = Nothing
            Try

                ' execute the command
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

                ' build the collection
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' close the reader
                If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then dataReader.Close()
            End Try

        End Function

        ''' <Summary>
        ''' Retrieves rows from the table
        ''' </Summary>
        ''' <remarks></remarks>
        Public Overloads Shared Function Retrieve() As List(Of x_DemandDraftPayOrderInstrument)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

        ''' <Summary>
        ''' Retrieves rows from the table
        ''' </Summary>
        ''' <remarks></remarks>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_DemandDraftPayOrderInstrument)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

        ''' <Summary>
        ''' Retrieves the row from the table corresponding to the primary key
        ''' </Summary>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal demanddraftpayorderinstrumentid As Integer, ByVal connectionStringName As String) As x_DemandDraftPayOrderInstrument
            ' execute the reader
            Dim results As List(Of x_DemandDraftPayOrderInstrument) = Retrieve(String.Format("DemandDraftPayOrderInstrumentId = {0}", demanddraftpayorderinstrumentid), connectionStringName)
            If results.Count = 0 Then
                Return Nothing
            Else
                Return results(0)
            End If
        End Function

        ''' <Summary>
        ''' Retrieves the row from the table corresponding to the primary key
        ''' </Summary>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal demanddraftpayorderinstrumentid As Integer) As x_DemandDraftPayOrderInstrument
            ' execute the reader
            Return RetrieveByKey(demanddraftpayorderinstrumentid, String.Empty)
        End Function

#End Region

#Region " AppMethod - BuildList "

        ''' <Summary>
        ''' Fills a list of x_DemandDraftPayOrderInstrument objects from a data reader.
        ''' </Summary>
        ''' <remarks></remarks>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_DemandDraftPayOrderInstrument)

            ' create the instance of x_DemandDraftPayOrderInstrumentList
            Dim results As New List(Of x_DemandDraftPayOrderInstrument)

            ' iterate through the datareader and fill the list
            Do While dataReader.Read

                ' create the instance of x_DemandDraftPayOrderInstrument
                Dim x_demanddraftpayorderinstrument As New x_DemandDraftPayOrderInstrument
                If Not IsDBNull(dataReader("DemandDraftPayOrderInstrumentId")) Then x_demanddraftpayorderinstrument.DemandDraftPayOrderInstrumentId = CInt(dataReader("DemandDraftPayOrderInstrumentId"))
                If Not IsDBNull(dataReader("AccountHeadId")) Then x_demanddraftpayorderinstrument.AccountHeadId = CInt(dataReader("AccountHeadId"))
                If Not IsDBNull(dataReader("IsDDSeries")) Then x_demanddraftpayorderinstrument.IsDDSeries = CBool(dataReader("IsDDSeries"))
                If Not IsDBNull(dataReader("InstrumentNumber")) Then x_demanddraftpayorderinstrument.InstrumentNumber = CInt(dataReader("InstrumentNumber"))
                If Not IsDBNull(dataReader("IsUsed")) Then x_demanddraftpayorderinstrument.IsUsed = CBool(dataReader("IsUsed"))
                If Not IsDBNull(dataReader("IsReconciled")) Then x_demanddraftpayorderinstrument.IsReconciled = CBool(dataReader("IsReconciled"))
                If Not IsDBNull(dataReader("IsDiscarded")) Then x_demanddraftpayorderinstrument.IsDiscarded = CBool(dataReader("IsDiscarded"))
                If Not IsDBNull(dataReader("IsPrinted")) Then x_demanddraftpayorderinstrument.IsPrinted = CBool(dataReader("IsPrinted"))
                If Not IsDBNull(dataReader("IsStopPayment")) Then x_demanddraftpayorderinstrument.IsStopPayment = CBool(dataReader("IsStopPayment"))
                If Not IsDBNull(dataReader("ReconciledDate")) Then x_demanddraftpayorderinstrument.ReconciledDate = CDate(dataReader("ReconciledDate"))
                If Not IsDBNull(dataReader("CreatedBy")) Then x_demanddraftpayorderinstrument.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then x_demanddraftpayorderinstrument.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then x_demanddraftpayorderinstrument.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then x_demanddraftpayorderinstrument.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                results.Add(x_demanddraftpayorderinstrument)
            Loop

            ' return the collection
            Return results

        End Function

#End Region

#Region "To List of objects"

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_DemandDraftPayOrderInstrument)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim results As New List(Of x_DemandDraftPayOrderInstrument)
                Dim obj As New x_DemandDraftPayOrderInstrument
                Dim props() As Reflection.PropertyInfo = obj.GetType.GetProperties()
                Dim dr As DataRow
                For row As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(row)
                    obj = New x_DemandDraftPayOrderInstrument
                    ' build the data transfer object from the data row
                    For propCtr As Integer = 0 To props.Length - 1
                        Dim p As Reflection.PropertyInfo = props(propCtr)
                        If dr(p.Name) Is DBNull.Value Then
                            p.SetValue(obj, Nothing, Nothing)
                        Else
                            p.SetValue(obj, dr(p.Name), Nothing)
                        End If
                    Next

                    ' add the data transfer object
                    results.Add(obj)
                Next
                obj = Nothing
                props = Nothing
                Return results
            End If
        End Function

#End Region

#Region "To Data Table"

        Public Shared Function ToDataTable(ByVal x_demanddraftpayorderinstrumentList As List(Of x_DemandDraftPayOrderInstrument)) As DataTable
            If x_demanddraftpayorderinstrumentList.Count = 0 Then
                Return Nothing
            Else
                Dim props() As Reflection.PropertyInfo = CType(x_demanddraftpayorderinstrumentList(0), x_DemandDraftPayOrderInstrument).GetType.GetProperties()
                Dim dt As New DataTable
                For ctr As Integer = 0 To props.Length - 1
                    Dim prop As Reflection.PropertyInfo = props(ctr)
                    If prop.PropertyType.IsGenericType() Then
                        dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                    End If
                Next
                Dim drow As DataRow
                For ctr As Integer = 0 To x_demanddraftpayorderinstrumentList.Count - 1
                    Dim o As x_DemandDraftPayOrderInstrument = CType(x_demanddraftpayorderinstrumentList(ctr), x_DemandDraftPayOrderInstrument)
                    drow = dt.NewRow
                    For pctr As Integer = 0 To props.Length - 1
                        Dim prop As Reflection.PropertyInfo = props(pctr)
                        If prop.GetValue(o, Nothing) Is Nothing Then
                            drow(prop.Name) = DBNull.Value
                        Else
                            drow(prop.Name) = prop.GetValue(o, Nothing)
                        End If
                    Next
                    dt.Rows.Add(drow)
                Next
                drow = Nothing
                props = Nothing
                Return dt
            End If
        End Function

#End Region

    End Class

End Namespace
