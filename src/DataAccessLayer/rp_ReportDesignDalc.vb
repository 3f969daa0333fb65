Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer

    ''' <summary>
    ''' Data access for the rp_ReportDesign table, built on Enterprise Library's Database. Every
    ''' public entry point is a shared overload that forwards to one full-signature worker, so there
    ''' is no instance state. Each worker resolves its connection string the same way: an empty name
    ''' falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Class rp_ReportDesignDalc

#Region " Insert Methods "

        ''' <summary>
        ''' Overloads that supply only the report design resolve the connection from configuration,
        ''' run outside any transaction, and discard the new key.
        ''' </summary>
        Public Shared Sub Insert(ByVal rp_reportdesign As rp_ReportDesign)
            ' Holds the generated key only so the full overload has a ByRef target; it starts at 0
            ' and the caller never sees it.
            Dim ReportId As New Integer()
            Insert(rp_reportdesign, Nothing, String.Empty, ReportId)
        End Sub

        Public Shared Sub Insert(ByVal rp_reportdesign As rp_ReportDesign, ByVal connectionStringName As String)
            Dim ReportId As New Integer()
            Insert(rp_reportdesign, Nothing, connectionStringName, ReportId)
        End Sub

        ''' <summary>
        ''' Passes the caller's variable ByRef, so after the call it holds the identity value the
        ''' database generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal rp_reportdesign As rp_ReportDesign, ByRef ReportId As Integer)
            Insert(rp_reportdesign, Nothing, String.Empty, ReportId)
        End Sub

        Public Shared Sub Insert(ByVal rp_reportdesign As rp_ReportDesign, ByVal connectionStringName As String, ByRef ReportId As Integer)
            Insert(rp_reportdesign, Nothing, connectionStringName, ReportId)
        End Sub

        ''' <summary>
        ''' With a transaction, the insert runs on that transaction's connection and becomes part of
        ''' whatever the caller later commits or rolls back.
        ''' </summary>
        Public Shared Sub Insert(ByVal rp_reportdesign As rp_ReportDesign, ByVal transaction As DbTransaction, ByRef ReportId As Integer)
            Insert(rp_reportdesign, transaction, String.Empty, ReportId)
        End Sub

        Public Shared Sub Insert(ByVal rp_reportdesign As rp_ReportDesign, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim ReportId As New Integer()
            Insert(rp_reportdesign, transaction, connectionStringName, ReportId)
        End Sub

        Public Shared Sub Insert(ByVal rp_reportdesign As rp_ReportDesign, ByVal transaction As DbTransaction)
            Dim ReportId As New Integer()
            Insert(rp_reportdesign, transaction, String.Empty, ReportId)
        End Sub

        ''' <summary>
        ''' Builds a parameterised INSERT covering every column except ReportId, runs it, and writes
        ''' the identity generated for the new row into ReportId. A Nothing string or a Nullable
        ''' without a value is stored as NULL. An empty string is stored as an empty string, not
        ''' NULL. A Nothing rp_reportdesign raises NullReferenceException at the first property
        ''' read.
        ''' </summary>
        Public Shared Sub Insert(ByVal rp_reportdesign As rp_ReportDesign, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReportId As Integer)

            Dim db As Database
            ' Nothing and String.Empty both select the configured default connection string, which
            ' is how the shorter overloads can pass String.Empty.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            ' The column list and the VALUES list are written in the same order, one parameter per
            ' column. Adding a column means editing the column string, adding an AppendFormat, and
            ' adding an AddInParameter with the same name.
            Dim sqlCommand As New StringBuilder()
            sqlCommand.Append("insert into rp_ReportDesign(")
            sqlCommand.Append("[ParentReportId], [ReportItemCode], [ReportItemName], [SequenceNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ExcelFilePath], [IsDisclosure], [SpName], [OutputParamName], [Param1], [Param2], [Param3], [Formula], [FormulaEvalSeq], [DivFactor]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix; for SQL Server
            ' "ParentReportId" becomes "@ParentReportId". Using the same call below ties each
            ' placeholder to its parameter by name.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("ParentReportId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ReportItemCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ReportItemName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SequenceNo"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ExcelFilePath"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsDisclosure"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SpName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OutputParamName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Param1"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Param2"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Param3"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Formula"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FormulaEvalSeq"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DivFactor"))
            sqlCommand.Append(")")
            ' scope_identity() is sent in the same batch, so ExecuteScalar returns the identity
            ' created by this INSERT. It is not affected by inserts made by triggers or by other
            ' sessions.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' For each Nullable value property, a missing value becomes DBNull.Value, because
            ' ADO.NET needs DBNull rather than Nothing to send SQL NULL. In this method
            ' Integer.MinValue is sent as an ordinary number; only Update treats it as NULL.
            Dim o_ParentReportId As System.Object
            If rp_reportdesign.ParentReportId.HasValue = True Then
                o_ParentReportId = rp_reportdesign.ParentReportId
            Else
                o_ParentReportId = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ParentReportId"), DbType.Int32, o_ParentReportId)

            Dim o_ReportItemCode As System.Object
            ' Reference-typed string properties are tested with Is Nothing; only Nothing becomes
            ' NULL, and any other string, including "", is sent unchanged.
            If (Not (rp_reportdesign.ReportItemCode Is Nothing)) Then
                o_ReportItemCode = rp_reportdesign.ReportItemCode
            Else
                o_ReportItemCode = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemCode"), DbType.String, o_ReportItemCode)

            Dim o_ReportItemName As System.Object
            If (Not (rp_reportdesign.ReportItemName Is Nothing)) Then
                o_ReportItemName = rp_reportdesign.ReportItemName
            Else
                o_ReportItemName = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemName"), DbType.String, o_ReportItemName)

            Dim o_SequenceNo As System.Object
            If rp_reportdesign.SequenceNo.HasValue = True Then
                o_SequenceNo = rp_reportdesign.SequenceNo
            Else
                o_SequenceNo = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, o_SequenceNo)

            Dim o_CreatedBy As System.Object
            If rp_reportdesign.CreatedBy.HasValue = True Then
                o_CreatedBy = rp_reportdesign.CreatedBy
            Else
                o_CreatedBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o_CreatedBy)

            Dim o_CreatedOn As System.Object
            ' DateTime.MinValue counts as "no date" here, as well as a missing value. That year-1
            ' value would fail against a SQL Server datetime column, whose range starts in 1753.
            If rp_reportdesign.CreatedOn.HasValue = True AndAlso rp_reportdesign.CreatedOn.Value <> DateTime.MinValue Then
                o_CreatedOn = rp_reportdesign.CreatedOn
            Else
                o_CreatedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o_CreatedOn)

            Dim o_LastModifiedBy As System.Object
            If rp_reportdesign.LastModifiedBy.HasValue = True Then
                o_LastModifiedBy = rp_reportdesign.LastModifiedBy
            Else
                o_LastModifiedBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o_LastModifiedBy)

            Dim o_LastModifiedOn As System.Object
            If rp_reportdesign.LastModifiedOn.HasValue = True AndAlso rp_reportdesign.LastModifiedOn.Value <> DateTime.MinValue Then
                o_LastModifiedOn = rp_reportdesign.LastModifiedOn
            Else
                o_LastModifiedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o_LastModifiedOn)

            Dim o_ExcelFilePath As System.Object
            If (Not (rp_reportdesign.ExcelFilePath Is Nothing)) Then
                o_ExcelFilePath = rp_reportdesign.ExcelFilePath
            Else
                o_ExcelFilePath = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ExcelFilePath"), DbType.String, o_ExcelFilePath)

            ' IsDisclosure is bound as DbType.Boolean, which maps to a SQL Server bit column.
            Dim o_IsDisclosure As System.Object
            If rp_reportdesign.IsDisclosure.HasValue = True Then
                o_IsDisclosure = rp_reportdesign.IsDisclosure
            Else
                o_IsDisclosure = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsDisclosure"), DbType.Boolean, o_IsDisclosure)

            Dim o_SpName As System.Object
            If (Not (rp_reportdesign.SpName Is Nothing)) Then
                o_SpName = rp_reportdesign.SpName
            Else
                o_SpName = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SpName"), DbType.String, o_SpName)

            Dim o_OutputParamName As System.Object
            If (Not (rp_reportdesign.OutputParamName Is Nothing)) Then
                o_OutputParamName = rp_reportdesign.OutputParamName
            Else
                o_OutputParamName = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OutputParamName"), DbType.String, o_OutputParamName)

            Dim o_Param1 As System.Object
            If (Not (rp_reportdesign.Param1 Is Nothing)) Then
                o_Param1 = rp_reportdesign.Param1
            Else
                o_Param1 = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Param1"), DbType.String, o_Param1)

            Dim o_Param2 As System.Object
            If (Not (rp_reportdesign.Param2 Is Nothing)) Then
                o_Param2 = rp_reportdesign.Param2
            Else
                o_Param2 = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Param2"), DbType.String, o_Param2)

            Dim o_Param3 As System.Object
            If (Not (rp_reportdesign.Param3 Is Nothing)) Then
                o_Param3 = rp_reportdesign.Param3
            Else
                o_Param3 = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Param3"), DbType.String, o_Param3)

            Dim o_Formula As System.Object
            If (Not (rp_reportdesign.Formula Is Nothing)) Then
                o_Formula = rp_reportdesign.Formula
            Else
                o_Formula = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Formula"), DbType.String, o_Formula)

            Dim o_FormulaEvalSeq As System.Object
            If rp_reportdesign.FormulaEvalSeq.HasValue = True Then
                o_FormulaEvalSeq = rp_reportdesign.FormulaEvalSeq
            Else
                o_FormulaEvalSeq = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FormulaEvalSeq"), DbType.Int32, o_FormulaEvalSeq)

            ' DivFactor is bound as Int32, so only whole-number factors can be written; BuildList
            ' also reads it back with CInt.
            Dim o_DivFactor As System.Object
            If rp_reportdesign.DivFactor.HasValue = True Then
                o_DivFactor = rp_reportdesign.DivFactor
            Else
                o_DivFactor = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DivFactor"), DbType.Int32, o_DivFactor)

            ' ExecuteScalar returns scope_identity() as a decimal. CInt converts it to Integer,
            ' and a value above Integer.MaxValue would raise OverflowException.
            Try
                ' Without a transaction, Database opens its own connection for the call. With one,
                ' the command runs on the transaction's connection, which belongs to the caller.
                If transaction Is Nothing Then
                    ReportId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ReportId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed. Closing a caller's
                ' transaction connection here would break any work the caller still has to do in
                ' that transaction.
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Update overloads differ only in which of criteria, transaction and connection name they
        ''' supply; Nothing or String.Empty selects the defaults.
        ''' </summary>
        Public Shared Function Update(ByVal rp_reportdesign As rp_ReportDesign) As Integer
            Return Update(rp_reportdesign, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal rp_reportdesign As rp_ReportDesign, ByVal transaction As DbTransaction) As Integer
            Return Update(rp_reportdesign, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal rp_reportdesign As rp_ReportDesign, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(rp_reportdesign, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the SET list is applied to every row the raw WHERE text matches, and the
        ''' object's ReportId is ignored.
        ''' </summary>
        Public Shared Function Update(ByVal rp_reportdesign As rp_ReportDesign, ByVal criteria As String) As Integer
            Return Update(rp_reportdesign, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal rp_reportdesign As rp_ReportDesign, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(rp_reportdesign, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal rp_reportdesign As rp_ReportDesign, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(rp_reportdesign, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Performs a partial update: only properties that are not Nothing enter the SET clause, so
        ''' a Nothing property leaves its column unchanged. It returns the number of rows affected,
        ''' or 0 without touching the database when nothing is set. A string column can be set to ""
        ''' but cannot be cleared to NULL here; numeric and date columns use the MinValue sentinels
        ''' below to write NULL.
        ''' </summary>
        Public Shared Function Update(ByVal rp_reportdesign As rp_ReportDesign, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            ' Each included column adds ", " only when the builder already has text, so the
            ' separator appears only between entries. For example, with only ReportItemName and
            ' SequenceNo set, the list becomes "ReportItemName = @ReportItemName, SequenceNo =
            ' @SequenceNo".
            If Not (rp_reportdesign.ParentReportId Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ParentReportId = {0}", db.BuildParameterName("ParentReportId"))
            End If
            If Not (rp_reportdesign.ReportItemCode Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ReportItemCode = {0}", db.BuildParameterName("ReportItemCode"))
            End If
            If Not (rp_reportdesign.ReportItemName Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ReportItemName = {0}", db.BuildParameterName("ReportItemName"))
            End If
            If Not (rp_reportdesign.SequenceNo Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
            End If
            If Not (rp_reportdesign.CreatedBy Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If Not (rp_reportdesign.CreatedOn Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If Not (rp_reportdesign.LastModifiedBy Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If Not (rp_reportdesign.LastModifiedOn Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If Not (rp_reportdesign.ExcelFilePath Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ExcelFilePath = {0}", db.BuildParameterName("ExcelFilePath"))
            End If
            If Not (rp_reportdesign.IsDisclosure Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsDisclosure = {0}", db.BuildParameterName("IsDisclosure"))
            End If
            If Not (rp_reportdesign.SpName Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SpName = {0}", db.BuildParameterName("SpName"))
            End If
            If Not (rp_reportdesign.OutputParamName Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OutputParamName = {0}", db.BuildParameterName("OutputParamName"))
            End If
            If Not (rp_reportdesign.Param1 Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Param1 = {0}", db.BuildParameterName("Param1"))
            End If
            If Not (rp_reportdesign.Param2 Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Param2 = {0}", db.BuildParameterName("Param2"))
            End If
            If Not (rp_reportdesign.Param3 Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Param3 = {0}", db.BuildParameterName("Param3"))
            End If
            If Not (rp_reportdesign.Formula Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Formula = {0}", db.BuildParameterName("Formula"))
            End If
            If Not (rp_reportdesign.FormulaEvalSeq Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FormulaEvalSeq = {0}", db.BuildParameterName("FormulaEvalSeq"))
            End If
            If Not (rp_reportdesign.DivFactor Is Nothing) Then
                If sqlCommand.ToString <> String.Empty Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DivFactor = {0}", db.BuildParameterName("DivFactor"))
            End If

            ' This test has to come before the WHERE clause and the "update" prefix are added;
            ' afterwards the builder is never empty. With no properties set there is no valid SET
            ' list, so the method returns 0 rows.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the key column ReportId selects the row; ReportId never appears in
            ' the SET list, so the key itself cannot be changed here. Criteria text is appended
            ' exactly as given.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  ReportId = {0}", db.BuildParameterName("ReportId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is inserted at position 0 last, because the separator
            ' checks above depend on the builder holding only the SET list while it is built.
            sqlCommand.Insert(0, "update rp_ReportDesign set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Integer.MinValue acts as an explicit "set to NULL" value: a present Nullable holding
            ' it writes DBNull, while Nothing skips the column entirely. The same rule applies to
            ' the other Int32 columns below, and DateTime.MinValue plays this role for the date
            ' columns.
            If (Not (rp_reportdesign.ParentReportId Is Nothing)) Then
                If rp_reportdesign.ParentReportId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentReportId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentReportId"), DbType.Int32, rp_reportdesign.ParentReportId)
                End If
            End If
            ' String parameters are added only under the same Is Nothing test that added their
            ' placeholder, so every placeholder in the SQL has exactly one matching parameter.
            If (Not (rp_reportdesign.ReportItemCode Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemCode"), DbType.String, rp_reportdesign.ReportItemCode)
            End If
            If (Not (rp_reportdesign.ReportItemName Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemName"), DbType.String, rp_reportdesign.ReportItemName)
            End If
            If (Not (rp_reportdesign.SequenceNo Is Nothing)) Then
                If rp_reportdesign.SequenceNo.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, rp_reportdesign.SequenceNo)
                End If
            End If
            If (Not (rp_reportdesign.CreatedBy Is Nothing)) Then
                If rp_reportdesign.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_reportdesign.CreatedBy)
                End If
            End If
            If (Not (rp_reportdesign.CreatedOn Is Nothing)) Then
                If rp_reportdesign.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_reportdesign.CreatedOn)
                End If
            End If
            If (Not (rp_reportdesign.LastModifiedBy Is Nothing)) Then
                If rp_reportdesign.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_reportdesign.LastModifiedBy)
                End If
            End If
            If (Not (rp_reportdesign.LastModifiedOn Is Nothing)) Then
                If rp_reportdesign.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_reportdesign.LastModifiedOn)
                End If
            End If
            If (Not (rp_reportdesign.ExcelFilePath Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ExcelFilePath"), DbType.String, rp_reportdesign.ExcelFilePath)
            End If
            ' A present IsDisclosure is written as given; a Boolean has no sentinel, so this
            ' column cannot be cleared to NULL through Update.
            If (Not (rp_reportdesign.IsDisclosure Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsDisclosure"), DbType.Boolean, rp_reportdesign.IsDisclosure)
            End If
            If (Not (rp_reportdesign.SpName Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SpName"), DbType.String, rp_reportdesign.SpName)
            End If
            If (Not (rp_reportdesign.OutputParamName Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OutputParamName"), DbType.String, rp_reportdesign.OutputParamName)
            End If
            If (Not (rp_reportdesign.Param1 Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Param1"), DbType.String, rp_reportdesign.Param1)
            End If
            If (Not (rp_reportdesign.Param2 Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Param2"), DbType.String, rp_reportdesign.Param2)
            End If
            If (Not (rp_reportdesign.Param3 Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Param3"), DbType.String, rp_reportdesign.Param3)
            End If
            If (Not (rp_reportdesign.Formula Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Formula"), DbType.String, rp_reportdesign.Formula)
            End If
            If (Not (rp_reportdesign.FormulaEvalSeq Is Nothing)) Then
                If rp_reportdesign.FormulaEvalSeq.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FormulaEvalSeq"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FormulaEvalSeq"), DbType.Int32, rp_reportdesign.FormulaEvalSeq)
                End If
            End If
            If (Not (rp_reportdesign.DivFactor Is Nothing)) Then
                If rp_reportdesign.DivFactor.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DivFactor"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DivFactor"), DbType.Int32, rp_reportdesign.DivFactor)
                End If
            End If

            ' The key parameter is added only on the path that wrote the "ReportId = "
            ' placeholder. A criteria string therefore never receives an unused ReportId
            ' parameter.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, rp_reportdesign.ReportId)
            End If

            Dim rowsAffected As Integer
            Try
                ' Runs alone or inside the caller's transaction. The connection cleanup in Finally
                ' follows the same ownership rule as Insert.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return rowsAffected

        End Function

#End Region

#Region "Delete Method"

        ''' <summary>
        ''' Deletes by the object's ReportId; only that key is read from the object.
        ''' </summary>
        Public Shared Function Delete(ByVal rp_reportdesign As rp_ReportDesign) As Integer
            Return Delete(rp_reportdesign, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal rp_reportdesign As rp_ReportDesign, ByVal transaction As DbTransaction) As Integer
            Return Delete(rp_reportdesign, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal rp_reportdesign As rp_ReportDesign, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(rp_reportdesign, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria overloads pass Nothing as the object, which is fine because the object is
        ''' read only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Issues a single DELETE and returns the number of rows removed. If criteria is empty,
        ''' rp_reportdesign must not be Nothing, because its ReportId becomes the key parameter. If
        ''' criteria is given, it becomes the WHERE clause as written and can match many rows.
        ''' </summary>
        Public Shared Function Delete(ByVal rp_reportdesign As rp_ReportDesign, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim rowsAffected As Integer
            Dim sqlCommand As New StringBuilder()

            sqlCommand.AppendFormat("delete from rp_ReportDesign")

            ' WHERE is always appended, so the statement never deletes the whole table unless the
            ' supplied criteria itself matches every row.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where ReportId =  {0}", db.BuildParameterName("ReportId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' This repeats the criteria test that chose the WHERE form, so the key parameter
            ' exists only when the "ReportId = " placeholder was written.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, rp_reportdesign.ReportId)
            End If

            ' An explicit transaction lets the delete be rolled back together with the caller's
            ' other changes.
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return rowsAffected
        End Function

#End Region

#Region "Select Methods"

        ''' <summary>
        ''' Runs "select *" with an optional raw WHERE clause and maps each row through BuildList.
        ''' It returns an empty list, never Nothing, when no rows match. Because BuildList reads
        ''' columns by name, the table must still contain every column it maps.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rp_ReportDesign)
            Dim sqlCommand As String = "select * from rp_ReportDesign"

            ' Only non-empty criteria add a WHERE clause, so Nothing or "" returns every row in
            ' the table.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand &= " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
                ' BuildList consumes the reader completely before the Return value is handed back,
                ' so closing the reader in Finally cannot cut the list short.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed on both success and failure. Closing it also releases the
                ' connection that ExecuteReader opened for it.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            End Try

        End Function

        ''' <summary>
        ''' Returns every row from the configured default database.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of rp_ReportDesign)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of rp_ReportDesign)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Looks up one row by key through Retrieve, formatting the integer into the criteria text;
        ''' for example, 42 gives "ReportId = 42". It returns Nothing when no row matches, and the
        ''' first row if more than one does.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal reportid As Integer, ByVal connectionStringName As String) As rp_ReportDesign
            Dim rp_reportdesignList As List(Of rp_ReportDesign) = Retrieve(String.Format("ReportId = {0}", reportid), connectionStringName)
            If rp_reportdesignList.Count = 0 Then
                Return Nothing
            Else
                Return rp_reportdesignList(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal reportid As Integer) As rp_ReportDesign
            Return RetrieveByKey(reportid, String.Empty)
        End Function

#End Region

#Region "BuildList Method"

        ''' <summary>
        ''' Builds one rp_ReportDesign per reader row. A column that is DBNull is skipped, so that
        ''' property keeps the value a new rp_ReportDesign starts with. Values go through CInt,
        ''' CStr, CDate and CBool, so a column whose stored type cannot convert raises
        ''' InvalidCastException at that row.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of rp_ReportDesign)
            Dim rp_reportdesignList As New List(Of rp_ReportDesign)()
            While dataReader.Read()
                Dim rp_reportdesign As New rp_ReportDesign()
                ' Reading a column name the result set lacks throws IndexOutOfRangeException, so
                ' every name listed here must exist in the query's columns.
                If Not IsDBNull(dataReader("ReportId")) Then rp_reportdesign.ReportId = CInt(dataReader("ReportId"))
                If Not IsDBNull(dataReader("ParentReportId")) Then rp_reportdesign.ParentReportId = CInt(dataReader("ParentReportId"))
                If Not IsDBNull(dataReader("ReportItemCode")) Then rp_reportdesign.ReportItemCode = CStr(dataReader("ReportItemCode"))
                If Not IsDBNull(dataReader("ReportItemName")) Then rp_reportdesign.ReportItemName = CStr(dataReader("ReportItemName"))
                If Not IsDBNull(dataReader("SequenceNo")) Then rp_reportdesign.SequenceNo = CInt(dataReader("SequenceNo"))
                If Not IsDBNull(dataReader("CreatedBy")) Then rp_reportdesign.CreatedBy = CInt(dataReader("CreatedBy"))
                ' CDate turns the reader's DateTime into the property's date; a NULL date stays
                ' unset rather than becoming DateTime.MinValue.
                If Not IsDBNull(dataReader("CreatedOn")) Then rp_reportdesign.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then rp_reportdesign.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then rp_reportdesign.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                If Not IsDBNull(dataReader("ExcelFilePath")) Then rp_reportdesign.ExcelFilePath = CStr(dataReader("ExcelFilePath"))
                If Not IsDBNull(dataReader("IsDisclosure")) Then rp_reportdesign.IsDisclosure = CBool(dataReader("IsDisclosure"))
                If Not IsDBNull(dataReader("SpName")) Then rp_reportdesign.SpName = CStr(dataReader("SpName"))
                If Not IsDBNull(dataReader("OutputParamName")) Then rp_reportdesign.OutputParamName = CStr(dataReader("OutputParamName"))
                If Not IsDBNull(dataReader("Param1")) Then rp_reportdesign.Param1 = CStr(dataReader("Param1"))
                If Not IsDBNull(dataReader("Param2")) Then rp_reportdesign.Param2 = CStr(dataReader("Param2"))
                If Not IsDBNull(dataReader("Param3")) Then rp_reportdesign.Param3 = CStr(dataReader("Param3"))
                If Not IsDBNull(dataReader("Formula")) Then rp_reportdesign.Formula = CStr(dataReader("Formula"))
                If Not IsDBNull(dataReader("FormulaEvalSeq")) Then rp_reportdesign.FormulaEvalSeq = CInt(dataReader("FormulaEvalSeq"))
                If Not IsDBNull(dataReader("DivFactor")) Then rp_reportdesign.DivFactor = CInt(dataReader("DivFactor"))
                rp_reportdesignList.Add(rp_reportdesign)
            End While
            Return rp_reportdesignList
        End Function

#End Region

#Region "ToObjectList"

        ''' <summary>
        ''' Maps a DataTable to objects by reflection: for each row, every public property of
        ''' rp_ReportDesign is set from the column with the same name. Every property must therefore
        ''' have a matching column, or dr(pi.Name) throws ArgumentException, and every property must
        ''' be writable. It returns Nothing, not an empty list, for a table with no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rp_ReportDesign)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim rp_reportdesignList As List(Of rp_ReportDesign) = New List(Of rp_ReportDesign)
                Dim rp_reportdesign As New rp_ReportDesign
                ' The property list is read once from a throwaway instance and reused for every
                ' row. The instance is then replaced at the start of each loop pass, so no row
                ' shares an object with another.
                Dim propertyInfoList As PropertyInfo() = rp_reportdesign.[GetType]().GetProperties()
                Dim dr As DataRow

                Dim i As Integer
                Dim pi As PropertyInfo
                For i = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(i)
                    rp_reportdesign = New rp_ReportDesign
                    For Each pi In propertyInfoList
                        ' DBNull becomes Nothing, which leaves a Nullable or string property
                        ' without a value.
                        If dr(pi.Name) Is DBNull.Value Then
                            pi.SetValue(rp_reportdesign, Nothing, Nothing)
                        Else
                            ' The cell's value is assigned as stored, with no conversion. The
                            ' column's type must already be assignable to the property type, or
                            ' SetValue throws ArgumentException.
                            pi.SetValue(rp_reportdesign, dr(pi.Name), Nothing)
                        End If
                    Next
                    rp_reportdesignList.Add(rp_reportdesign)
                Next
                rp_reportdesign = Nothing
                propertyInfoList = Nothing
                Return rp_reportdesignList
            End If
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's runtime type,
        ''' then one row per item. It returns Nothing for an empty list. Nullable properties become
        ''' columns of their underlying type, and Nothing values become DBNull.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal rp_reportdesignList As List(Of rp_ReportDesign)) As DataTable
            If rp_reportdesignList.Count = 0 Then
                Return Nothing
            Else
                ' Columns come from the first element only. Every element is assumed to share its
                ' property set, because later rows are read with these same PropertyInfo objects.
                Dim propertyInfoList As PropertyInfo() = rp_reportdesignList(0).[GetType]().GetProperties()
                Dim dt As New DataTable()
                Dim dr As DataRow
                Dim i As Integer = 0
                While i < propertyInfoList.Length
                    Dim pi As PropertyInfo = propertyInfoList(i)
                    If pi.PropertyType.IsGenericType Then
                        ' A DataColumn cannot be typed as Nullable, so the code takes the text
                        ' inside the brackets of the type name. For example,
                        ' "System.Nullable`1[System.Int32]" becomes "[System.Int32]" and then
                        ' "System.Int32" after the brackets are removed. Type.GetType is called
                        ' with throwOnError False and ignoreCase True.
                        dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' A non-generic property such as String or Integer is used directly as the
                        ' column type.
                        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    End If
                    i += 1
                End While
                For i = 0 To rp_reportdesignList.Count - 1
                    Dim rp_reportdesign As rp_ReportDesign = rp_reportdesignList(i)
                    dr = dt.NewRow()
                    For Each pi As PropertyInfo In propertyInfoList
                        ' A Nothing value becomes DBNull, since DataRow cells store missing values
                        ' as DBNull.Value rather than Nothing.
                        dr(pi.Name) = If(pi.GetValue(rp_reportdesign, Nothing) Is Nothing, DBNull.Value, pi.GetValue(rp_reportdesign, Nothing))
                    Next
                    dt.Rows.Add(dr)
                Next
                dr = Nothing
                propertyInfoList = Nothing
                Return dt
            End If
        End Function

#End Region

    End Class

End Namespace
