Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.VisualBasic
Imports Pelravia.Bank.Model
Imports Pelravia.Bank.DataAccessLayer

Namespace DataAccessLayer
    Partial Public Class psd_SSAnalysisDalc

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes the row whose SSAnalysisId equals the entity's key, outside any transaction, on
        ''' the database named by ConfigManager.ConnectionStringName. It returns the affected-row
        ''' count, so 0 means no row had that key. psd_ssanalysis must not be Nothing: with empty
        ''' criteria the worker reads its SSAnalysisId to fill the parameter.
        ''' </summary>
        Public Shared Function Delete(ByVal psd_ssanalysis As psd_SSAnalysis) As Integer
            Return Delete(psd_ssanalysis, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Same keyed delete, but enlisted in the caller's transaction. Passing Nothing for the
        ''' transaction falls back to the standalone path. With a real transaction the connection is
        ''' left open, so the caller can still commit or roll back.
        ''' </summary>
        Public Shared Function Delete(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As DbTransaction) As Integer
            Return Delete(psd_ssanalysis, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Keyed delete with both a transaction and a named connection string. An empty or Nothing
        ''' name still selects ConfigManager.ConnectionStringName. With a transaction the command
        ''' executes on the transaction's own connection, so the name mainly decides which provider
        ''' builds the command and its parameter marker.
        ''' </summary>
        Public Shared Function Delete(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(psd_ssanalysis, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the rows matching the criteria text, which becomes the where clause verbatim:
        ''' "BankId = 7" yields "delete from psd_SSAnalysis where BankId = 7". An empty or Nothing
        ''' criteria does not widen the delete. It switches to the keyed path with a Nothing entity,
        ''' and reading the key then raises a NullReferenceException.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Criteria delete against a chosen connection string, with no transaction. The result is
        ''' the number of rows the where clause matched, from 0 upward.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria delete enlisted in the caller's transaction. Rows removed here stay uncommitted
        ''' until the caller commits, and a rollback by the caller restores them.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Shared worker behind every Delete overload. A non-empty criteria takes priority and the
        ''' entity is then ignored; otherwise the entity's SSAnalysisId is bound as a typed Int32
        ''' parameter. The command runs on a connection of its own when transaction is Nothing, or
        ''' on the transaction's connection otherwise. The result is whatever ExecuteNonQuery
        ''' reports as rows affected.
        ''' </summary>
        Public Shared Function Delete(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            ' Nothing and "" both mean the default name. DatabaseFactory.CreateDatabase resolves
            ' the name against the configured connection strings and throws if it is not
            ' configured, before any SQL text is built.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim result As Integer
            Dim sb As New StringBuilder()
            ' Only the table is fixed here. The where clause appended next restricts the delete,
            ' so no unconditional delete is issued unless the criteria text itself matches every
            ' row.
            sb.AppendFormat("delete from psd_SSAnalysis")

            If String.IsNullOrEmpty(criteria) Then
                ' BuildParameterName adds the provider's parameter marker. On a SQL Server
                ' database the text becomes "delete from psd_SSAnalysis where SSAnalysisId =
                ' @SSAnalysisId", and the doubled space does not affect parsing.
                sb.AppendFormat(" where SSAnalysisId =  {0}", db.BuildParameterName("SSAnalysisId"))
            Else
                ' The criteria is appended untouched, so it must be a complete SQL predicate in
                ' the target database's dialect, with any literals already quoted. This branch
                ' binds no parameters.
                sb.AppendFormat(" where {0}", criteria)
            End If

            ' GetSqlStringCommand wraps the text as a CommandType.Text command with no connection
            ' yet. A connection is attached only when the command is executed below.
            cmd = db.GetSqlStringCommand(sb.ToString())

            ' This test must mirror the one that chose the where clause. The parameter is added
            ' exactly when the text contains the marker; without it, the keyed statement would
            ' fail for lack of a value.
            If String.IsNullOrEmpty(criteria) Then
                ' The key comes from the entity, which is why the entity must be non-null on this
                ' path. DbType.Int32 matches the Int32 that BuildList casts out of the same
                ' column.
                db.AddInParameter(cmd, db.BuildParameterName("SSAnalysisId"), DbType.Int32, psd_ssanalysis.SSAnalysisId)
            End If

            ' Without a transaction, the Database object opens a connection just for this call.
            ' With one, the command joins the caller's connection, and the caller owns commit,
            ' rollback and closing.
            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(cmd)
                Else
                    result = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                ' The exception goes on to the caller. Nothing is rolled back here, so when a
                ' transaction was passed, the caller decides whether to roll it back.
                Throw ex
            Finally
                ' The connection is closed only when this method owned it (no transaction) and it
                ' is still open. With a transaction, closing here would take the connection away
                ' from the caller's pending commit or rollback.
                If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try

            ' The count is 1 for a matching key, 0 when the key is absent, and any number for a
            ' criteria delete. It is reached only when execution succeeded.
            Return result
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Builds "select * from psd_SSAnalysis" plus an optional where clause, runs it as text and
        ''' hands the open reader to BuildList. An empty criteria returns every row. No order by is
        ''' added, so list order is whatever the database yields.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of psd_SSAnalysis)
            Dim sql As String = "select * from psd_SSAnalysis"

            ' For example, criteria "BankId = 3" gives "select * from psd_SSAnalysis where BankId
            ' = 3". The text is joined without escaping, so it must already be a complete
            ' predicate.
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If

            Dim db As Database

            ' Same default rule as Delete: Nothing or "" falls back to
            ' ConfigManager.ConnectionStringName, and an unknown name throws before the query
            ' runs.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Declared outside Try so that Finally can see it. It stays Nothing if ExecuteReader
            ' throws, which the Finally test allows for.
            Dim reader As IDataReader = Nothing

            Try
                ' The command is plain text with no parameters, so any values must already be
                ' inside the criteria string. The reader keeps its connection busy until it is
                ' closed.
                reader = db.ExecuteReader(CommandType.Text, sql)
                ' BuildList consumes the whole reader before Finally runs, so the list is complete
                ' by the time the reader is closed. Because select * is used, the table can carry
                ' extra columns that BuildList simply never reads.
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closing the reader releases the connection ExecuteReader opened for it. The
                ' IsClosed test avoids a second close when the reader was already closed.
                If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                    reader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' All rows, on the default connection string; equivalent to Retrieve("", "").
        ''' </summary>
        Public Shared Function Retrieve() As List(Of psd_SSAnalysis)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Rows matching criteria, on the default connection string; an empty criteria returns
        ''' every row.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of psd_SSAnalysis)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Finds one row by formatting the key into criteria text: 42 becomes "SSAnalysisId = 42",
        ''' then "select * from psd_SSAnalysis where SSAnalysisId = 42". A negative key such as -5
        ''' formats as "SSAnalysisId = -5" and simply matches nothing if absent. The result is
        ''' Nothing for no match and the first row when several match.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal ssanalysisid As Int32, ByVal connectionStringName As String) As psd_SSAnalysis
            Dim psd_ssanalysisList As List(Of psd_SSAnalysis) = Retrieve(String.Format("SSAnalysisId = {0}", ssanalysisid), connectionStringName)

            ' Retrieve returns an empty list rather than Nothing when nothing matches, so Count =
            ' 0 is the only miss test needed here.
            If psd_ssanalysisList.Count = 0 Then
                Return Nothing
            End If

            ' Index 0 is the first row in reader order. If the key column is unique, there is at
            ' most one row to choose from.
            Return psd_ssanalysisList(0)
        End Function

        ''' <summary>
        ''' Key lookup on the default connection string; it returns Nothing when no row has that
        ''' SSAnalysisId.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal ssanalysisid As Int32) As psd_SSAnalysis
            Return RetrieveByKey(ssanalysisid, String.Empty)
        End Function

        ''' <summary>
        ''' Builds one psd_SSAnalysis per row, in reader order. A DBNull column leaves its property Nothing.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of psd_SSAnalysis)
            ' Created before the loop, so a query with no rows yields an empty list rather than
            ' Nothing. RetrieveByKey's Count test relies on this.
            Dim psd_ssanalysisList As New List(Of psd_SSAnalysis)

            ' Read advances one row per pass and returns False after the last, so the loop body
            ' runs once per row. If a column read throws partway, the partial list is dropped, the
            ' exception propagates, and Retrieve's Finally still closes the reader.
            Do While dataReader.Read()
                ' A fresh instance per pass keeps the rows distinct. Creating it once outside the
                ' loop would make every list entry the same object, holding the last row's values.
                ' A DBNull column causes no assignment, so that property keeps whatever value this
                ' constructor gave it.
                Dim psd_ssanalysis As New psd_SSAnalysis()

                ' Each column is looked up by name twice: once for the DBNull test and once for
                ' the value. The string must match the column name as the table spells it, and a
                ' missing column makes the indexer throw instead of skipping the field.
                If Not IsDBNull(dataReader("SSAnalysisId")) Then
                    ' DirectCast unboxes without converting, so the value must come back as
                    ' exactly Int32. A bigint column would arrive as Int64 and raise
                    ' InvalidCastException rather than being narrowed.
                    psd_ssanalysis.SSAnalysisId = (DirectCast(dataReader("SSAnalysisId"), System.Int32))
                End If
                If Not IsDBNull(dataReader("BankId")) Then
                    ' Same exact-Int32 rule as the key. A NULL BankId leaves the property as
                    ' constructed, because no assignment happens.
                    psd_ssanalysis.BankId = (DirectCast(dataReader("BankId"), System.Int32))
                End If
                If Not IsDBNull(dataReader("AnalysisDate")) Then
                    ' The value must arrive as System.DateTime. Provider date and datetime columns
                    ' map to DateTime, but a date stored as text would fail the cast.
                    psd_ssanalysis.AnalysisDate = (DirectCast(dataReader("AnalysisDate"), System.DateTime))
                End If
                ' Every column from here through PerBRRating is cast to System.Decimal. A SQL
                ' Server decimal or money column arrives as Decimal, but a float column arrives as
                ' Double, and DirectCast throws InvalidCastException on it.
                If Not IsDBNull(dataReader("CashEquivalent")) Then
                    psd_ssanalysis.CashEquivalent = (DirectCast(dataReader("CashEquivalent"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCashEquivalent")) Then
                    ' Every base column from CashEquivalent through BRRating is followed by a
                    ' Per-prefixed partner read the same way. The two halves of a pair are
                    ' independent reads, so a NULL in one leaves the other untouched.
                    psd_ssanalysis.PerCashEquivalent = (DirectCast(dataReader("PerCashEquivalent"), System.Decimal))
                End If
                ' Amounts pass through unchanged. BuildList applies no range, sign or rounding
                ' rules, so a negative stored value reaches the property as is.
                If Not IsDBNull(dataReader("Bills")) Then
                    psd_ssanalysis.Bills = (DirectCast(dataReader("Bills"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBills")) Then
                    psd_ssanalysis.PerBills = (DirectCast(dataReader("PerBills"), System.Decimal))
                End If
                ' Reordering these blocks changes nothing, because each value is fetched by name
                ' rather than by position in the select * result.
                If Not IsDBNull(dataReader("QuotedInvestments")) Then
                    psd_ssanalysis.QuotedInvestments = (DirectCast(dataReader("QuotedInvestments"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerQuotedInvestments")) Then
                    psd_ssanalysis.PerQuotedInvestments = (DirectCast(dataReader("PerQuotedInvestments"), System.Decimal))
                End If
                ' A new table column is not picked up by select * alone. It needs its own block
                ' like this one, or BuildList ignores it.
                If Not IsDBNull(dataReader("LiquidAssets")) Then
                    psd_ssanalysis.LiquidAssets = (DirectCast(dataReader("LiquidAssets"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLiquidAssets")) Then
                    psd_ssanalysis.PerLiquidAssets = (DirectCast(dataReader("PerLiquidAssets"), System.Decimal))
                End If
                ' Removing or renaming this column in the table breaks every Retrieve call. The
                ' indexer throws as soon as this name is requested, even for rows whose other
                ' columns are fine.
                If Not IsDBNull(dataReader("BalNigerianBank")) Then
                    psd_ssanalysis.BalNigerianBank = (DirectCast(dataReader("BalNigerianBank"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBalNigerianBank")) Then
                    psd_ssanalysis.PerBalNigerianBank = (DirectCast(dataReader("PerBalNigerianBank"), System.Decimal))
                End If
                ' The column string and the property name are separate literals. Renaming the
                ' property does not change which column is read, and the reverse is also true.
                If Not IsDBNull(dataReader("BalOutNigerianBank")) Then
                    psd_ssanalysis.BalOutNigerianBank = (DirectCast(dataReader("BalOutNigerianBank"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBalOutNigerianBank")) Then
                    psd_ssanalysis.PerBalOutNigerianBank = (DirectCast(dataReader("PerBalOutNigerianBank"), System.Decimal))
                End If
                ' As with every pair, the value column is read before its Per partner. Neither
                ' read depends on the other, so the order within a pair carries no meaning.
                If Not IsDBNull(dataReader("BalOtherFls")) Then
                    psd_ssanalysis.BalOtherFls = (DirectCast(dataReader("BalOtherFls"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBalOtherFls")) Then
                    psd_ssanalysis.PerBalOtherFls = (DirectCast(dataReader("PerBalOtherFls"), System.Decimal))
                End If
                ' A NULL here and a value in PerProvNonPref is a valid combination. BuildList sets
                ' the second property and leaves the first as constructed.
                If Not IsDBNull(dataReader("ProvNonPref")) Then
                    psd_ssanalysis.ProvNonPref = (DirectCast(dataReader("ProvNonPref"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerProvNonPref")) Then
                    psd_ssanalysis.PerProvNonPref = (DirectCast(dataReader("PerProvNonPref"), System.Decimal))
                End If
                ' Totalbalance is read as stored. BuildList never sums the columns before it, so
                ' whatever the table holds is what the object carries, whether or not it matches
                ' those parts.
                If Not IsDBNull(dataReader("Totalbalance")) Then
                    psd_ssanalysis.Totalbalance = (DirectCast(dataReader("Totalbalance"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotalbalance")) Then
                    psd_ssanalysis.PerTotalbalance = (DirectCast(dataReader("PerTotalbalance"), System.Decimal))
                End If
                ' The name lookup happens twice per field for every row. For large result sets,
                ' the cost of this method grows with rows times the number of blocks.
                If Not IsDBNull(dataReader("DirectLoanAdvGross")) Then
                    psd_ssanalysis.DirectLoanAdvGross = (DirectCast(dataReader("DirectLoanAdvGross"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerDirectLoanAdvGross")) Then
                    psd_ssanalysis.PerDirectLoanAdvGross = (DirectCast(dataReader("PerDirectLoanAdvGross"), System.Decimal))
                End If
                ' Decimal keeps the exact stored value. No conversion through floating point
                ' happens here, so figures round-trip as the provider returns them.
                If Not IsDBNull(dataReader("CummLnLossProv")) Then
                    psd_ssanalysis.CummLnLossProv = (DirectCast(dataReader("CummLnLossProv"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCummLnLossProv")) Then
                    psd_ssanalysis.PerCummLnLossProv = (DirectCast(dataReader("PerCummLnLossProv"), System.Decimal))
                End If
                ' Same rule as the rest of the pairs: a NULL stays unassigned, and a non-NULL
                ' value of any type other than Decimal throws.
                If Not IsDBNull(dataReader("DirectLnAdvNet")) Then
                    psd_ssanalysis.DirectLnAdvNet = (DirectCast(dataReader("DirectLnAdvNet"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerDirectLnAdvNet")) Then
                    psd_ssanalysis.PerDirectLnAdvNet = (DirectCast(dataReader("PerDirectLnAdvNet"), System.Decimal))
                End If
                ' The blocks run in sequence on the same row. An exception in one leaves the rest
                ' of that row unread, and the loop does not continue to later rows.
                If Not IsDBNull(dataReader("AdvUndFinLeaseNet")) Then
                    psd_ssanalysis.AdvUndFinLeaseNet = (DirectCast(dataReader("AdvUndFinLeaseNet"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerAdvUndFinLeaseNet")) Then
                    psd_ssanalysis.PerAdvUndFinLeaseNet = (DirectCast(dataReader("PerAdvUndFinLeaseNet"), System.Decimal))
                End If
                ' TotalLoanNet, like the other total-style names, is fetched directly and never
                ' derived from DirectLnAdvNet or AdvUndFinLeaseNet in this method.
                If Not IsDBNull(dataReader("TotalLoanNet")) Then
                    psd_ssanalysis.TotalLoanNet = (DirectCast(dataReader("TotalLoanNet"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotalLoanNet")) Then
                    psd_ssanalysis.PerTotalLoanNet = (DirectCast(dataReader("PerTotalLoanNet"), System.Decimal))
                End If
                ' Like every pair here, PerIntRecvAccInc is looked up by its full literal name,
                ' not built from this one by adding a prefix.
                If Not IsDBNull(dataReader("IntRecvAccInc")) Then
                    psd_ssanalysis.IntRecvAccInc = (DirectCast(dataReader("IntRecvAccInc"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIntRecvAccInc")) Then
                    psd_ssanalysis.PerIntRecvAccInc = (DirectCast(dataReader("PerIntRecvAccInc"), System.Decimal))
                End If
                ' The order of these blocks matches neither the table's column order nor any
                ' required sequence; it only groups each value with its Per partner.
                If Not IsDBNull(dataReader("OthFacilities")) Then
                    psd_ssanalysis.OthFacilities = (DirectCast(dataReader("OthFacilities"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerOthFacilities")) Then
                    psd_ssanalysis.PerOthFacilities = (DirectCast(dataReader("PerOthFacilities"), System.Decimal))
                End If
                ' A zero in the table is a real value and is assigned. Only DBNull skips the
                ' assignment, so 0 and NULL remain distinguishable only if the property type can
                ' hold Nothing.
                If Not IsDBNull(dataReader("PrePayments")) Then
                    psd_ssanalysis.PrePayments = (DirectCast(dataReader("PrePayments"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPrePayments")) Then
                    psd_ssanalysis.PerPrePayments = (DirectCast(dataReader("PerPrePayments"), System.Decimal))
                End If
                ' The cast needs an exact Decimal. A numeric column whose provider returns another
                ' type, such as Double or Single, throws here instead of being converted.
                If Not IsDBNull(dataReader("IntPaidAdv")) Then
                    psd_ssanalysis.IntPaidAdv = (DirectCast(dataReader("IntPaidAdv"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIntPaidAdv")) Then
                    psd_ssanalysis.PerIntPaidAdv = (DirectCast(dataReader("PerIntPaidAdv"), System.Decimal))
                End If
                ' The column name must be spelled exactly as stored. The lookup has no fallback to
                ' a similar name, so a mismatch fails at run time, not at compile time.
                If Not IsDBNull(dataReader("OthAccRecv")) Then
                    psd_ssanalysis.OthAccRecv = (DirectCast(dataReader("OthAccRecv"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerOthAccRecv")) Then
                    psd_ssanalysis.PerOthAccRecv = (DirectCast(dataReader("PerOthAccRecv"), System.Decimal))
                End If
                ' Values from the earlier rows already sit in the list while this row is read. A
                ' failure here still discards them, because the list is never returned.
                If Not IsDBNull(dataReader("ProvDoubtAcc")) Then
                    psd_ssanalysis.ProvDoubtAcc = (DirectCast(dataReader("ProvDoubtAcc"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerProvDoubtAcc")) Then
                    psd_ssanalysis.PerProvDoubtAcc = (DirectCast(dataReader("PerProvDoubtAcc"), System.Decimal))
                End If
                ' TotalOthAssets is taken from storage as is, with no check against OthFacilities
                ' through ProvDoubtAcc.
                If Not IsDBNull(dataReader("TotalOthAssets")) Then
                    psd_ssanalysis.TotalOthAssets = (DirectCast(dataReader("TotalOthAssets"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotalOthAssets")) Then
                    psd_ssanalysis.PerTotalOthAssets = (DirectCast(dataReader("PerTotalOthAssets"), System.Decimal))
                End If
                ' The same object receives both halves of the pair, so the value and its Per
                ' partner on one object always come from the same table row.
                If Not IsDBNull(dataReader("RestrictFunds")) Then
                    psd_ssanalysis.RestrictFunds = (DirectCast(dataReader("RestrictFunds"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerRestrictFunds")) Then
                    psd_ssanalysis.PerRestrictFunds = (DirectCast(dataReader("PerRestrictFunds"), System.Decimal))
                End If
                ' No default is substituted for DBNull. Code that later reads UndConsSubAssoc must
                ' handle the constructed value of a row whose column was NULL.
                If Not IsDBNull(dataReader("UndConsSubAssoc")) Then
                    psd_ssanalysis.UndConsSubAssoc = (DirectCast(dataReader("UndConsSubAssoc"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerUndConsSubAssoc")) Then
                    psd_ssanalysis.PerUndConsSubAssoc = (DirectCast(dataReader("PerUndConsSubAssoc"), System.Decimal))
                End If
                ' These columns are read-only here. Nothing in this class writes them back except
                ' Delete, which removes the whole row.
                If Not IsDBNull(dataReader("OthLngTrmInvst")) Then
                    psd_ssanalysis.OthLngTrmInvst = (DirectCast(dataReader("OthLngTrmInvst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerOthLngTrmInvst")) Then
                    psd_ssanalysis.PerOthLngTrmInvst = (DirectCast(dataReader("PerOthLngTrmInvst"), System.Decimal))
                End If
                ' TotOthLngTrmAssets is a stored figure like the rest; no aggregation happens in
                ' the data layer.
                If Not IsDBNull(dataReader("TotOthLngTrmAssets")) Then
                    psd_ssanalysis.TotOthLngTrmAssets = (DirectCast(dataReader("TotOthLngTrmAssets"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotOthLngTrmAssets")) Then
                    psd_ssanalysis.PerTotOthLngTrmAssets = (DirectCast(dataReader("PerTotOthLngTrmAssets"), System.Decimal))
                End If
                ' The property setter receives the unboxed Decimal directly. Any validation it
                ' performs runs once per non-NULL row.
                If Not IsDBNull(dataReader("FxdAsstOpLease")) Then
                    psd_ssanalysis.FxdAsstOpLease = (DirectCast(dataReader("FxdAsstOpLease"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerFxdAsstOpLease")) Then
                    psd_ssanalysis.PerFxdAsstOpLease = (DirectCast(dataReader("PerFxdAsstOpLease"), System.Decimal))
                End If
                ' PPEForOwn follows the same exact-Decimal rule. An integer column here would
                ' arrive as Int32 and fail the DirectCast to Decimal.
                If Not IsDBNull(dataReader("PPEForOwn")) Then
                    psd_ssanalysis.PPEForOwn = (DirectCast(dataReader("PPEForOwn"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPPEForOwn")) Then
                    psd_ssanalysis.PerPPEForOwn = (DirectCast(dataReader("PerPPEForOwn"), System.Decimal))
                End If
                ' The mapping is one column to one property with no transformation. Changing how a
                ' figure is scaled or rounded must happen elsewhere, not in this loop.
                If Not IsDBNull(dataReader("GwillOthIntAsst")) Then
                    psd_ssanalysis.GwillOthIntAsst = (DirectCast(dataReader("GwillOthIntAsst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerGwillOthIntAsst")) Then
                    psd_ssanalysis.PerGwillOthIntAsst = (DirectCast(dataReader("PerGwillOthIntAsst"), System.Decimal))
                End If
                ' TotFxdAsstIntan is read as stored, with no recomputation from FxdAsstOpLease,
                ' PPEForOwn or GwillOthIntAsst.
                If Not IsDBNull(dataReader("TotFxdAsstIntan")) Then
                    psd_ssanalysis.TotFxdAsstIntan = (DirectCast(dataReader("TotFxdAsstIntan"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotFxdAsstIntan")) Then
                    psd_ssanalysis.PerTotFxdAsstIntan = (DirectCast(dataReader("PerTotFxdAsstIntan"), System.Decimal))
                End If
                ' TotalAssets is fetched directly. A maintainer expecting it to reflect the
                ' current values of the other asset columns must keep the table consistent,
                ' because BuildList will not.
                If Not IsDBNull(dataReader("TotalAssets")) Then
                    psd_ssanalysis.TotalAssets = (DirectCast(dataReader("TotalAssets"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotalAssets")) Then
                    psd_ssanalysis.PerTotalAssets = (DirectCast(dataReader("PerTotalAssets"), System.Decimal))
                End If
                ' Column names ending in Asst here and in Cont further down are distinct strings.
                ' Each maps to its own property and must not be merged.
                If Not IsDBNull(dataReader("AccDirCrSubAsst")) Then
                    psd_ssanalysis.AccDirCrSubAsst = (DirectCast(dataReader("AccDirCrSubAsst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerAccDirCrSubAsst")) Then
                    psd_ssanalysis.PerAccDirCrSubAsst = (DirectCast(dataReader("PerAccDirCrSubAsst"), System.Decimal))
                End If
                ' GrntIndemnitiesAsst and GrntIndemnitiesCont are separate columns. Confusing the
                ' two literals would silently swap values between properties without any error.
                If Not IsDBNull(dataReader("GrntIndemnitiesAsst")) Then
                    psd_ssanalysis.GrntIndemnitiesAsst = (DirectCast(dataReader("GrntIndemnitiesAsst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerGrntIndemnitiesAsst")) Then
                    psd_ssanalysis.PerGrntIndemnitiesAsst = (DirectCast(dataReader("PerGrntIndemnitiesAsst"), System.Decimal))
                End If
                ' A NULL in OthContingentAsst does not affect TotContingentAsst; each is read and
                ' assigned on its own.
                If Not IsDBNull(dataReader("OthContingentAsst")) Then
                    psd_ssanalysis.OthContingentAsst = (DirectCast(dataReader("OthContingentAsst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerOthContingentAsst")) Then
                    psd_ssanalysis.PerOthContingentAsst = (DirectCast(dataReader("PerOthContingentAsst"), System.Decimal))
                End If
                ' TotContingentAsst is stored, not summed from the three preceding Asst columns.
                If Not IsDBNull(dataReader("TotContingentAsst")) Then
                    psd_ssanalysis.TotContingentAsst = (DirectCast(dataReader("TotContingentAsst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotContingentAsst")) Then
                    psd_ssanalysis.PerTotContingentAsst = (DirectCast(dataReader("PerTotContingentAsst"), System.Decimal))
                End If
                ' TotAsstContingent and TotContingentAsst differ only in word order. Both are real
                ' columns, and each literal must match its own.
                If Not IsDBNull(dataReader("TotAsstContingent")) Then
                    psd_ssanalysis.TotAsstContingent = (DirectCast(dataReader("TotAsstContingent"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotAsstContingent")) Then
                    psd_ssanalysis.PerTotAsstContingent = (DirectCast(dataReader("PerTotAsstContingent"), System.Decimal))
                End If
                ' From ShareCapital on, the same exact-Decimal and DBNull rules hold; nothing
                ' special applies to the capital group.
                If Not IsDBNull(dataReader("ShareCapital")) Then
                    psd_ssanalysis.ShareCapital = (DirectCast(dataReader("ShareCapital"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerShareCapital")) Then
                    psd_ssanalysis.PerShareCapital = (DirectCast(dataReader("PerShareCapital"), System.Decimal))
                End If
                ' The literal "SharePremimum" must match the column exactly as the table spells
                ' it. Correcting the spelling in only one place would make the indexer throw.
                If Not IsDBNull(dataReader("SharePremimum")) Then
                    psd_ssanalysis.SharePremimum = (DirectCast(dataReader("SharePremimum"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerSharePremimum")) Then
                    psd_ssanalysis.PerSharePremimum = (DirectCast(dataReader("PerSharePremimum"), System.Decimal))
                End If
                ' StatReserve here and INCSTStatResv further down are different columns. Each is
                ' read on its own, with no link between them in this method.
                If Not IsDBNull(dataReader("StatReserve")) Then
                    psd_ssanalysis.StatReserve = (DirectCast(dataReader("StatReserve"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerStatReserve")) Then
                    psd_ssanalysis.PerStatReserve = (DirectCast(dataReader("PerStatReserve"), System.Decimal))
                End If
                ' As with every block, the DBNull test precedes the cast. Unboxing DBNull.Value as
                ' Decimal would throw, which is why the guard is needed.
                If Not IsDBNull(dataReader("ExDiffReserve")) Then
                    psd_ssanalysis.ExDiffReserve = (DirectCast(dataReader("ExDiffReserve"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerExDiffReserve")) Then
                    psd_ssanalysis.PerExDiffReserve = (DirectCast(dataReader("PerExDiffReserve"), System.Decimal))
                End If
                ' Names are compared as whole strings. "DepForShares" has no relation to
                ' "PerDepForShares" beyond sitting next to it.
                If Not IsDBNull(dataReader("DepForShares")) Then
                    psd_ssanalysis.DepForShares = (DirectCast(dataReader("DepForShares"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerDepForShares")) Then
                    psd_ssanalysis.PerDepForShares = (DirectCast(dataReader("PerDepForShares"), System.Decimal))
                End If
                ' ReserveForBonus and ReserveForGeneral are independent columns. Either can be
                ' NULL without affecting the other.
                If Not IsDBNull(dataReader("ReserveForBonus")) Then
                    psd_ssanalysis.ReserveForBonus = (DirectCast(dataReader("ReserveForBonus"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerReserveForBonus")) Then
                    psd_ssanalysis.PerReserveForBonus = (DirectCast(dataReader("PerReserveForBonus"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("ReserveForGeneral")) Then
                    psd_ssanalysis.ReserveForGeneral = (DirectCast(dataReader("ReserveForGeneral"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerReserveForGeneral")) Then
                    psd_ssanalysis.PerReserveForGeneral = (DirectCast(dataReader("PerReserveForGeneral"), System.Decimal))
                End If
                ' Tier1Capital is read as stored. BuildList does not derive it from ShareCapital
                ' through ReserveForGeneral.
                If Not IsDBNull(dataReader("Tier1Capital")) Then
                    psd_ssanalysis.Tier1Capital = (DirectCast(dataReader("Tier1Capital"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTier1Capital")) Then
                    psd_ssanalysis.PerTier1Capital = (DirectCast(dataReader("PerTier1Capital"), System.Decimal))
                End If
                ' RevalueSurplus follows the standard pair pattern with PerRevalueSurplus
                ' immediately after it.
                If Not IsDBNull(dataReader("RevalueSurplus")) Then
                    psd_ssanalysis.RevalueSurplus = (DirectCast(dataReader("RevalueSurplus"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerRevalueSurplus")) Then
                    psd_ssanalysis.PerRevalueSurplus = (DirectCast(dataReader("PerRevalueSurplus"), System.Decimal))
                End If
                ' RedeemShare, like the other capital columns, must be a decimal-typed column in
                ' the table for the DirectCast to succeed.
                If Not IsDBNull(dataReader("RedeemShare")) Then
                    psd_ssanalysis.RedeemShare = (DirectCast(dataReader("RedeemShare"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerRedeemShare")) Then
                    psd_ssanalysis.PerRedeemShare = (DirectCast(dataReader("PerRedeemShare"), System.Decimal))
                End If
                ' OthLngTrmLiab is distinct from OthLngTrmInvst earlier. The similar prefixes make
                ' a wrong literal easy to write, and it would go unnoticed unless the values are
                ' checked.
                If Not IsDBNull(dataReader("OthLngTrmLiab")) Then
                    psd_ssanalysis.OthLngTrmLiab = (DirectCast(dataReader("OthLngTrmLiab"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerOthLngTrmLiab")) Then
                    psd_ssanalysis.PerOthLngTrmLiab = (DirectCast(dataReader("PerOthLngTrmLiab"), System.Decimal))
                End If
                ' Tier2Capital is fetched directly, with no computation from the rows before it.
                If Not IsDBNull(dataReader("Tier2Capital")) Then
                    psd_ssanalysis.Tier2Capital = (DirectCast(dataReader("Tier2Capital"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTier2Capital")) Then
                    psd_ssanalysis.PerTier2Capital = (DirectCast(dataReader("PerTier2Capital"), System.Decimal))
                End If
                ' The deposit-group columns that start here obey the same rules as the asset
                ' group: exact Decimal, skip on DBNull.
                If Not IsDBNull(dataReader("DmndCurrAcc")) Then
                    psd_ssanalysis.DmndCurrAcc = (DirectCast(dataReader("DmndCurrAcc"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerDmndCurrAcc")) Then
                    psd_ssanalysis.PerDmndCurrAcc = (DirectCast(dataReader("PerDmndCurrAcc"), System.Decimal))
                End If
                ' SavingAccount and PerSavingAccount are separate reads; the Per column can be
                ' non-NULL while this one is NULL.
                If Not IsDBNull(dataReader("SavingAccount")) Then
                    psd_ssanalysis.SavingAccount = (DirectCast(dataReader("SavingAccount"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerSavingAccount")) Then
                    psd_ssanalysis.PerSavingAccount = (DirectCast(dataReader("PerSavingAccount"), System.Decimal))
                End If
                ' The value column is "Time_" with a trailing underscore, but its partner is
                ' "PerTime" without one. A rule that forms Per names by simply prefixing the base
                ' name would produce the wrong string here.
                If Not IsDBNull(dataReader("Time_")) Then
                    psd_ssanalysis.Time_ = (DirectCast(dataReader("Time_"), System.Decimal))
                End If
                ' "PerTime" must be written exactly like this. "PerTime_" is not the column name
                ' in this mapping.
                If Not IsDBNull(dataReader("PerTime")) Then
                    psd_ssanalysis.PerTime = (DirectCast(dataReader("PerTime"), System.Decimal))
                End If
                ' InterBankTakings resumes the regular pattern, where the Per name is the base
                ' name with Per in front.
                If Not IsDBNull(dataReader("InterBankTakings")) Then
                    psd_ssanalysis.InterBankTakings = (DirectCast(dataReader("InterBankTakings"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerInterBankTakings")) Then
                    psd_ssanalysis.PerInterBankTakings = (DirectCast(dataReader("PerInterBankTakings"), System.Decimal))
                End If
                ' CustFxBalance is read as stored. No currency conversion happens in this method.
                If Not IsDBNull(dataReader("CustFxBalance")) Then
                    psd_ssanalysis.CustFxBalance = (DirectCast(dataReader("CustFxBalance"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCustFxBalance")) Then
                    psd_ssanalysis.PerCustFxBalance = (DirectCast(dataReader("PerCustFxBalance"), System.Decimal))
                End If
                ' TotDepLiab is taken from the table and not summed from DmndCurrAcc through
                ' CustFxBalance.
                If Not IsDBNull(dataReader("TotDepLiab")) Then
                    psd_ssanalysis.TotDepLiab = (DirectCast(dataReader("TotDepLiab"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotDepLiab")) Then
                    psd_ssanalysis.PerTotDepLiab = (DirectCast(dataReader("PerTotDepLiab"), System.Decimal))
                End If
                ' AccrRebates starts the group of other liabilities; the same per-column rules
                ' apply.
                If Not IsDBNull(dataReader("AccrRebates")) Then
                    psd_ssanalysis.AccrRebates = (DirectCast(dataReader("AccrRebates"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerAccrRebates")) Then
                    psd_ssanalysis.PerAccrRebates = (DirectCast(dataReader("PerAccrRebates"), System.Decimal))
                End If
                ' UnEarnIntDisc must hold a decimal-typed value for the cast to succeed.
                If Not IsDBNull(dataReader("UnEarnIntDisc")) Then
                    psd_ssanalysis.UnEarnIntDisc = (DirectCast(dataReader("UnEarnIntDisc"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerUnEarnIntDisc")) Then
                    psd_ssanalysis.PerUnEarnIntDisc = (DirectCast(dataReader("PerUnEarnIntDisc"), System.Decimal))
                End If
                ' The literal "ProvForContigen" must match the stored column exactly; a similar
                ' spelling would make the indexer throw.
                If Not IsDBNull(dataReader("ProvForContigen")) Then
                    psd_ssanalysis.ProvForContigen = (DirectCast(dataReader("ProvForContigen"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerProvForContigen")) Then
                    psd_ssanalysis.PerProvForContigen = (DirectCast(dataReader("PerProvForContigen"), System.Decimal))
                End If
                ' TaxPayable here and INCSTTaxExpenses further down are different columns. The two
                ' are not reconciled in this method.
                If Not IsDBNull(dataReader("TaxPayable")) Then
                    psd_ssanalysis.TaxPayable = (DirectCast(dataReader("TaxPayable"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTaxPayable")) Then
                    psd_ssanalysis.PerTaxPayable = (DirectCast(dataReader("PerTaxPayable"), System.Decimal))
                End If
                ' DividendPayable and INCSTPropDividend are separate fields. Nothing here ties one
                ' to the other.
                If Not IsDBNull(dataReader("DividendPayable")) Then
                    psd_ssanalysis.DividendPayable = (DirectCast(dataReader("DividendPayable"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerDividendPayable")) Then
                    psd_ssanalysis.PerDividendPayable = (DirectCast(dataReader("PerDividendPayable"), System.Decimal))
                End If
                ' OthAccPayable follows the plain pair pattern with PerOthAccPayable right after
                ' it.
                If Not IsDBNull(dataReader("OthAccPayable")) Then
                    psd_ssanalysis.OthAccPayable = (DirectCast(dataReader("OthAccPayable"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerOthAccPayable")) Then
                    psd_ssanalysis.PerOthAccPayable = (DirectCast(dataReader("PerOthAccPayable"), System.Decimal))
                End If
                ' TotOthLiab is a stored total with no recomputation from the payables before it.
                If Not IsDBNull(dataReader("TotOthLiab")) Then
                    psd_ssanalysis.TotOthLiab = (DirectCast(dataReader("TotOthLiab"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotOthLiab")) Then
                    psd_ssanalysis.PerTotOthLiab = (DirectCast(dataReader("PerTotOthLiab"), System.Decimal))
                End If
                ' TotCapLiab is read directly; any relation to TotalAssets is not checked here.
                If Not IsDBNull(dataReader("TotCapLiab")) Then
                    psd_ssanalysis.TotCapLiab = (DirectCast(dataReader("TotCapLiab"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotCapLiab")) Then
                    psd_ssanalysis.PerTotCapLiab = (DirectCast(dataReader("PerTotCapLiab"), System.Decimal))
                End If
                ' AccDirCrSubCont mirrors AccDirCrSubAsst by name, but the two are distinct
                ' columns with distinct properties.
                If Not IsDBNull(dataReader("AccDirCrSubCont")) Then
                    psd_ssanalysis.AccDirCrSubCont = (DirectCast(dataReader("AccDirCrSubCont"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerAccDirCrSubCont")) Then
                    psd_ssanalysis.PerAccDirCrSubCont = (DirectCast(dataReader("PerAccDirCrSubCont"), System.Decimal))
                End If
                ' GrntIndemnitiesCont is the Cont counterpart of GrntIndemnitiesAsst; each literal
                ' must point to its own column.
                If Not IsDBNull(dataReader("GrntIndemnitiesCont")) Then
                    psd_ssanalysis.GrntIndemnitiesCont = (DirectCast(dataReader("GrntIndemnitiesCont"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerGrntIndemnitiesCont")) Then
                    psd_ssanalysis.PerGrntIndemnitiesCont = (DirectCast(dataReader("PerGrntIndemnitiesCont"), System.Decimal))
                End If
                ' OthContingents, plural, differs from OthContingentAsst above; both names must
                ' match their columns exactly.
                If Not IsDBNull(dataReader("OthContingents")) Then
                    psd_ssanalysis.OthContingents = (DirectCast(dataReader("OthContingents"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerOthContingents")) Then
                    psd_ssanalysis.PerOthContingents = (DirectCast(dataReader("PerOthContingents"), System.Decimal))
                End If
                ' TotContLiab is read as stored and not summed from the three Cont columns before
                ' it.
                If Not IsDBNull(dataReader("TotContLiab")) Then
                    psd_ssanalysis.TotContLiab = (DirectCast(dataReader("TotContLiab"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotContLiab")) Then
                    psd_ssanalysis.PerTotContLiab = (DirectCast(dataReader("PerTotContLiab"), System.Decimal))
                End If
                ' TotCapLiabCont is fetched directly; nothing here compares it with
                ' TotAsstContingent.
                If Not IsDBNull(dataReader("TotCapLiabCont")) Then
                    psd_ssanalysis.TotCapLiabCont = (DirectCast(dataReader("TotCapLiabCont"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotCapLiabCont")) Then
                    psd_ssanalysis.PerTotCapLiabCont = (DirectCast(dataReader("PerTotCapLiabCont"), System.Decimal))
                End If
                ' "Check_" keeps its trailing underscore, and unlike Time_, its partner
                ' "PerCheck_" keeps one too, so the two suffix patterns differ within this method.
                If Not IsDBNull(dataReader("Check_")) Then
                    psd_ssanalysis.Check_ = (DirectCast(dataReader("Check_"), System.Decimal))
                End If
                ' "PerCheck_" includes the underscore. Dropping it would name a column this
                ' mapping does not use.
                If Not IsDBNull(dataReader("PerCheck_")) Then
                    psd_ssanalysis.PerCheck_ = (DirectCast(dataReader("PerCheck_"), System.Decimal))
                End If
                ' The INCST-prefixed columns that begin here are read exactly like the balance
                ' columns above: exact Decimal, skip on DBNull, Per partner next.
                If Not IsDBNull(dataReader("INCSTIntIncome")) Then
                    psd_ssanalysis.INCSTIntIncome = (DirectCast(dataReader("INCSTIntIncome"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTIntIncome")) Then
                    psd_ssanalysis.PerINCSTIntIncome = (DirectCast(dataReader("PerINCSTIntIncome"), System.Decimal))
                End If
                ' INCSTIntExpenses pairs with PerINCSTIntExpenses. The Per prefix goes in front of
                ' the INCST prefix, not after it.
                If Not IsDBNull(dataReader("INCSTIntExpenses")) Then
                    psd_ssanalysis.INCSTIntExpenses = (DirectCast(dataReader("INCSTIntExpenses"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTIntExpenses")) Then
                    psd_ssanalysis.PerINCSTIntExpenses = (DirectCast(dataReader("PerINCSTIntExpenses"), System.Decimal))
                End If
                ' NetIntMarginB4LL is a stored value. It is not computed here from INCSTIntIncome
                ' and INCSTIntExpenses.
                If Not IsDBNull(dataReader("NetIntMarginB4LL")) Then
                    psd_ssanalysis.NetIntMarginB4LL = (DirectCast(dataReader("NetIntMarginB4LL"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerNetIntMarginB4LL")) Then
                    psd_ssanalysis.PerNetIntMarginB4LL = (DirectCast(dataReader("PerNetIntMarginB4LL"), System.Decimal))
                End If
                ' LnLossExpRecov carries no INCST prefix even though it sits among INCST columns;
                ' the literal must stay as written.
                If Not IsDBNull(dataReader("LnLossExpRecov")) Then
                    psd_ssanalysis.LnLossExpRecov = (DirectCast(dataReader("LnLossExpRecov"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLnLossExpRecov")) Then
                    psd_ssanalysis.PerLnLossExpRecov = (DirectCast(dataReader("PerLnLossExpRecov"), System.Decimal))
                End If
                ' NetIntMarginAfterLL is read as stored and not derived from NetIntMarginB4LL and
                ' LnLossExpRecov.
                If Not IsDBNull(dataReader("NetIntMarginAfterLL")) Then
                    psd_ssanalysis.NetIntMarginAfterLL = (DirectCast(dataReader("NetIntMarginAfterLL"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerNetIntMarginAfterLL")) Then
                    psd_ssanalysis.PerNetIntMarginAfterLL = (DirectCast(dataReader("PerNetIntMarginAfterLL"), System.Decimal))
                End If
                ' INCSTFrgnExchange and EBForeignExchange further down are different columns with
                ' no link in this method.
                If Not IsDBNull(dataReader("INCSTFrgnExchange")) Then
                    psd_ssanalysis.INCSTFrgnExchange = (DirectCast(dataReader("INCSTFrgnExchange"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTFrgnExchange")) Then
                    psd_ssanalysis.PerINCSTFrgnExchange = (DirectCast(dataReader("PerINCSTFrgnExchange"), System.Decimal))
                End If
                ' INCSTCommissions is spelled with a double m; EBCommisions further down uses a
                ' single m. Each literal must match its own column.
                If Not IsDBNull(dataReader("INCSTCommissions")) Then
                    psd_ssanalysis.INCSTCommissions = (DirectCast(dataReader("INCSTCommissions"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTCommissions")) Then
                    psd_ssanalysis.PerINCSTCommissions = (DirectCast(dataReader("PerINCSTCommissions"), System.Decimal))
                End If
                ' INCSTFeesOthIncome and EBFeesOther are separate columns, read independently.
                If Not IsDBNull(dataReader("INCSTFeesOthIncome")) Then
                    psd_ssanalysis.INCSTFeesOthIncome = (DirectCast(dataReader("INCSTFeesOthIncome"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTFeesOthIncome")) Then
                    psd_ssanalysis.PerINCSTFeesOthIncome = (DirectCast(dataReader("PerINCSTFeesOthIncome"), System.Decimal))
                End If
                ' NetEarnings here and SINetEarnings further down are distinct columns; neither is
                ' copied from the other.
                If Not IsDBNull(dataReader("NetEarnings")) Then
                    psd_ssanalysis.NetEarnings = (DirectCast(dataReader("NetEarnings"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerNetEarnings")) Then
                    psd_ssanalysis.PerNetEarnings = (DirectCast(dataReader("PerNetEarnings"), System.Decimal))
                End If
                ' INCSTStaffCost, SIAvgStaffCTC and IREPStaffCTC are three different columns, each
                ' mapped on its own.
                If Not IsDBNull(dataReader("INCSTStaffCost")) Then
                    psd_ssanalysis.INCSTStaffCost = (DirectCast(dataReader("INCSTStaffCost"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTStaffCost")) Then
                    psd_ssanalysis.PerINCSTStaffCost = (DirectCast(dataReader("PerINCSTStaffCost"), System.Decimal))
                End If
                ' INCSTDepExpenses follows the standard pair rule with PerINCSTDepExpenses right
                ' after it.
                If Not IsDBNull(dataReader("INCSTDepExpenses")) Then
                    psd_ssanalysis.INCSTDepExpenses = (DirectCast(dataReader("INCSTDepExpenses"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTDepExpenses")) Then
                    psd_ssanalysis.PerINCSTDepExpenses = (DirectCast(dataReader("PerINCSTDepExpenses"), System.Decimal))
                End If
                ' INCSTOthOpExpenses must be a decimal-typed column for the cast to succeed.
                If Not IsDBNull(dataReader("INCSTOthOpExpenses")) Then
                    psd_ssanalysis.INCSTOthOpExpenses = (DirectCast(dataReader("INCSTOthOpExpenses"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTOthOpExpenses")) Then
                    psd_ssanalysis.PerINCSTOthOpExpenses = (DirectCast(dataReader("PerINCSTOthOpExpenses"), System.Decimal))
                End If
                ' OperExpenses is stored; it is not summed here from the three INCST expense
                ' columns before it.
                If Not IsDBNull(dataReader("OperExpenses")) Then
                    psd_ssanalysis.OperExpenses = (DirectCast(dataReader("OperExpenses"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerOperExpenses")) Then
                    psd_ssanalysis.PerOperExpenses = (DirectCast(dataReader("PerOperExpenses"), System.Decimal))
                End If
                ' ProfitB4UnusualTax is read as stored, with no recomputation from NetEarnings and
                ' OperExpenses.
                If Not IsDBNull(dataReader("ProfitB4UnusualTax")) Then
                    psd_ssanalysis.ProfitB4UnusualTax = (DirectCast(dataReader("ProfitB4UnusualTax"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerProfitB4UnusualTax")) Then
                    psd_ssanalysis.PerProfitB4UnusualTax = (DirectCast(dataReader("PerProfitB4UnusualTax"), System.Decimal))
                End If
                ' INCSTUnusualIncome and INCSTUnusualExp are independent. A NULL in one leaves the
                ' other's assignment unaffected.
                If Not IsDBNull(dataReader("INCSTUnusualIncome")) Then
                    psd_ssanalysis.INCSTUnusualIncome = (DirectCast(dataReader("INCSTUnusualIncome"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTUnusualIncome")) Then
                    psd_ssanalysis.PerINCSTUnusualIncome = (DirectCast(dataReader("PerINCSTUnusualIncome"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("INCSTUnusualExp")) Then
                    psd_ssanalysis.INCSTUnusualExp = (DirectCast(dataReader("INCSTUnusualExp"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTUnusualExp")) Then
                    psd_ssanalysis.PerINCSTUnusualExp = (DirectCast(dataReader("PerINCSTUnusualExp"), System.Decimal))
                End If
                ' ProfitB4TaxAfUsuItem is taken directly from the table and not derived in this
                ' loop.
                If Not IsDBNull(dataReader("ProfitB4TaxAfUsuItem")) Then
                    psd_ssanalysis.ProfitB4TaxAfUsuItem = (DirectCast(dataReader("ProfitB4TaxAfUsuItem"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerProfitB4TaxAfUsuItem")) Then
                    psd_ssanalysis.PerProfitB4TaxAfUsuItem = (DirectCast(dataReader("PerProfitB4TaxAfUsuItem"), System.Decimal))
                End If
                ' INCSTTaxExpenses follows the standard pair pattern with PerINCSTTaxExpenses.
                If Not IsDBNull(dataReader("INCSTTaxExpenses")) Then
                    psd_ssanalysis.INCSTTaxExpenses = (DirectCast(dataReader("INCSTTaxExpenses"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTTaxExpenses")) Then
                    psd_ssanalysis.PerINCSTTaxExpenses = (DirectCast(dataReader("PerINCSTTaxExpenses"), System.Decimal))
                End If
                ' INCSTProfitAftTax is read as stored, with no check against the profit and tax
                ' columns before it.
                If Not IsDBNull(dataReader("INCSTProfitAftTax")) Then
                    psd_ssanalysis.INCSTProfitAftTax = (DirectCast(dataReader("INCSTProfitAftTax"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTProfitAftTax")) Then
                    psd_ssanalysis.PerINCSTProfitAftTax = (DirectCast(dataReader("PerINCSTProfitAftTax"), System.Decimal))
                End If
                ' INCSTStatResv is distinct from StatReserve in the balance group; both are read
                ' on their own.
                If Not IsDBNull(dataReader("INCSTStatResv")) Then
                    psd_ssanalysis.INCSTStatResv = (DirectCast(dataReader("INCSTStatResv"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTStatResv")) Then
                    psd_ssanalysis.PerINCSTStatResv = (DirectCast(dataReader("PerINCSTStatResv"), System.Decimal))
                End If
                ' INCSTDebRedReserve must match the stored name exactly, including its
                ' capitalisation pattern.
                If Not IsDBNull(dataReader("INCSTDebRedReserve")) Then
                    psd_ssanalysis.INCSTDebRedReserve = (DirectCast(dataReader("INCSTDebRedReserve"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTDebRedReserve")) Then
                    psd_ssanalysis.PerINCSTDebRedReserve = (DirectCast(dataReader("PerINCSTDebRedReserve"), System.Decimal))
                End If
                ' INCSTPropDividend and DividendPayable are not reconciled here.
                If Not IsDBNull(dataReader("INCSTPropDividend")) Then
                    psd_ssanalysis.INCSTPropDividend = (DirectCast(dataReader("INCSTPropDividend"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTPropDividend")) Then
                    psd_ssanalysis.PerINCSTPropDividend = (DirectCast(dataReader("PerINCSTPropDividend"), System.Decimal))
                End If
                ' INCSTScripIssues and INCSTBonusIssue differ in plural form, and each literal
                ' must match its own column.
                If Not IsDBNull(dataReader("INCSTScripIssues")) Then
                    psd_ssanalysis.INCSTScripIssues = (DirectCast(dataReader("INCSTScripIssues"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTScripIssues")) Then
                    psd_ssanalysis.PerINCSTScripIssues = (DirectCast(dataReader("PerINCSTScripIssues"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("INCSTBonusIssue")) Then
                    psd_ssanalysis.INCSTBonusIssue = (DirectCast(dataReader("INCSTBonusIssue"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTBonusIssue")) Then
                    psd_ssanalysis.PerINCSTBonusIssue = (DirectCast(dataReader("PerINCSTBonusIssue"), System.Decimal))
                End If
                ' The INCSTRetainedProfit, INCSTRetainedProfitBF and INCSTRetainedProfitCF columns
                ' share a stem. Their suffixes must be exact, or the wrong value lands in the
                ' wrong property.
                If Not IsDBNull(dataReader("INCSTRetainedProfit")) Then
                    psd_ssanalysis.INCSTRetainedProfit = (DirectCast(dataReader("INCSTRetainedProfit"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTRetainedProfit")) Then
                    psd_ssanalysis.PerINCSTRetainedProfit = (DirectCast(dataReader("PerINCSTRetainedProfit"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("INCSTRetainedProfitBF")) Then
                    psd_ssanalysis.INCSTRetainedProfitBF = (DirectCast(dataReader("INCSTRetainedProfitBF"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTRetainedProfitBF")) Then
                    psd_ssanalysis.PerINCSTRetainedProfitBF = (DirectCast(dataReader("PerINCSTRetainedProfitBF"), System.Decimal))
                End If
                ' INCSTRetainedProfitCF is read as stored and not computed from the BF column and
                ' the current-period figure.
                If Not IsDBNull(dataReader("INCSTRetainedProfitCF")) Then
                    psd_ssanalysis.INCSTRetainedProfitCF = (DirectCast(dataReader("INCSTRetainedProfitCF"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTRetainedProfitCF")) Then
                    psd_ssanalysis.PerINCSTRetainedProfitCF = (DirectCast(dataReader("PerINCSTRetainedProfitCF"), System.Decimal))
                End If
                ' INCSTCheck has no trailing underscore, unlike Check_ in the balance group; the
                ' two are separate columns.
                If Not IsDBNull(dataReader("INCSTCheck")) Then
                    psd_ssanalysis.INCSTCheck = (DirectCast(dataReader("INCSTCheck"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTCheck")) Then
                    psd_ssanalysis.PerINCSTCheck = (DirectCast(dataReader("PerINCSTCheck"), System.Decimal))
                End If
                ' INCSTGrossEarnings is stored, not summed from the income columns earlier in this
                ' group.
                If Not IsDBNull(dataReader("INCSTGrossEarnings")) Then
                    psd_ssanalysis.INCSTGrossEarnings = (DirectCast(dataReader("INCSTGrossEarnings"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerINCSTGrossEarnings")) Then
                    psd_ssanalysis.PerINCSTGrossEarnings = (DirectCast(dataReader("PerINCSTGrossEarnings"), System.Decimal))
                End If
                ' The PR-prefixed columns start here. They are read like every other Decimal pair;
                ' no division or percentage is computed in this method.
                If Not IsDBNull(dataReader("PRNetIntMargin")) Then
                    psd_ssanalysis.PRNetIntMargin = (DirectCast(dataReader("PRNetIntMargin"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPRNetIntMargin")) Then
                    psd_ssanalysis.PerPRNetIntMargin = (DirectCast(dataReader("PerPRNetIntMargin"), System.Decimal))
                End If
                ' PRLLExpByIntInc is a stored figure. If its divisor in the table is zero,
                ' whatever the table holds, including NULL, passes through as is.
                If Not IsDBNull(dataReader("PRLLExpByIntInc")) Then
                    psd_ssanalysis.PRLLExpByIntInc = (DirectCast(dataReader("PRLLExpByIntInc"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPRLLExpByIntInc")) Then
                    psd_ssanalysis.PerPRLLExpByIntInc = (DirectCast(dataReader("PerPRLLExpByIntInc"), System.Decimal))
                End If
                ' PROpExpByNetEarnings is read directly and not computed from OperExpenses and
                ' NetEarnings.
                If Not IsDBNull(dataReader("PROpExpByNetEarnings")) Then
                    psd_ssanalysis.PROpExpByNetEarnings = (DirectCast(dataReader("PROpExpByNetEarnings"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPROpExpByNetEarnings")) Then
                    psd_ssanalysis.PerPROpExpByNetEarnings = (DirectCast(dataReader("PerPROpExpByNetEarnings"), System.Decimal))
                End If
                ' PRReturnOnAssets and IREPROA further down are separate columns with no link
                ' here.
                If Not IsDBNull(dataReader("PRReturnOnAssets")) Then
                    psd_ssanalysis.PRReturnOnAssets = (DirectCast(dataReader("PRReturnOnAssets"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPRReturnOnAssets")) Then
                    psd_ssanalysis.PerPRReturnOnAssets = (DirectCast(dataReader("PerPRReturnOnAssets"), System.Decimal))
                End If
                ' PRReturnOnEquity and IREPROE are likewise read independently.
                If Not IsDBNull(dataReader("PRReturnOnEquity")) Then
                    psd_ssanalysis.PRReturnOnEquity = (DirectCast(dataReader("PRReturnOnEquity"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPRReturnOnEquity")) Then
                    psd_ssanalysis.PerPRReturnOnEquity = (DirectCast(dataReader("PerPRReturnOnEquity"), System.Decimal))
                End If
                ' PRNetIntIncByTotLnNet must be a decimal-typed column; a float ratio column would
                ' fail the DirectCast.
                If Not IsDBNull(dataReader("PRNetIntIncByTotLnNet")) Then
                    psd_ssanalysis.PRNetIntIncByTotLnNet = (DirectCast(dataReader("PRNetIntIncByTotLnNet"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPRNetIntIncByTotLnNet")) Then
                    psd_ssanalysis.PerPRNetIntIncByTotLnNet = (DirectCast(dataReader("PerPRNetIntIncByTotLnNet"), System.Decimal))
                End If
                ' PRBreakEvenYield follows the standard pair pattern with PerPRBreakEvenYield.
                If Not IsDBNull(dataReader("PRBreakEvenYield")) Then
                    psd_ssanalysis.PRBreakEvenYield = (DirectCast(dataReader("PRBreakEvenYield"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPRBreakEvenYield")) Then
                    psd_ssanalysis.PerPRBreakEvenYield = (DirectCast(dataReader("PerPRBreakEvenYield"), System.Decimal))
                End If
                ' PRGrossEarnAsstYield is fetched as stored, with no computation.
                If Not IsDBNull(dataReader("PRGrossEarnAsstYield")) Then
                    psd_ssanalysis.PRGrossEarnAsstYield = (DirectCast(dataReader("PRGrossEarnAsstYield"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPRGrossEarnAsstYield")) Then
                    psd_ssanalysis.PerPRGrossEarnAsstYield = (DirectCast(dataReader("PerPRGrossEarnAsstYield"), System.Decimal))
                End If
                ' PROthIncByAdjOpInc must match the stored name exactly; the mixed-case segments
                ' are part of the literal.
                If Not IsDBNull(dataReader("PROthIncByAdjOpInc")) Then
                    psd_ssanalysis.PROthIncByAdjOpInc = (DirectCast(dataReader("PROthIncByAdjOpInc"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPROthIncByAdjOpInc")) Then
                    psd_ssanalysis.PerPROthIncByAdjOpInc = (DirectCast(dataReader("PerPROthIncByAdjOpInc"), System.Decimal))
                End If
                ' PRIntExpByTotLnNet closes the PR group. As with the rest, the data layer only
                ' reads it.
                If Not IsDBNull(dataReader("PRIntExpByTotLnNet")) Then
                    psd_ssanalysis.PRIntExpByTotLnNet = (DirectCast(dataReader("PRIntExpByTotLnNet"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPRIntExpByTotLnNet")) Then
                    psd_ssanalysis.PerPRIntExpByTotLnNet = (DirectCast(dataReader("PerPRIntExpByTotLnNet"), System.Decimal))
                End If
                ' The LR-prefixed group starts here. The same rules apply: exact Decimal, skip on
                ' DBNull, Per partner next.
                If Not IsDBNull(dataReader("LRTotLnByTotAsstCont")) Then
                    psd_ssanalysis.LRTotLnByTotAsstCont = (DirectCast(dataReader("LRTotLnByTotAsstCont"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRTotLnByTotAsstCont")) Then
                    psd_ssanalysis.PerLRTotLnByTotAsstCont = (DirectCast(dataReader("PerLRTotLnByTotAsstCont"), System.Decimal))
                End If
                ' LRTotLnByTotDepLiab is stored and not derived from TotalLoanNet and TotDepLiab.
                If Not IsDBNull(dataReader("LRTotLnByTotDepLiab")) Then
                    psd_ssanalysis.LRTotLnByTotDepLiab = (DirectCast(dataReader("LRTotLnByTotDepLiab"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRTotLnByTotDepLiab")) Then
                    psd_ssanalysis.PerLRTotLnByTotDepLiab = (DirectCast(dataReader("PerLRTotLnByTotDepLiab"), System.Decimal))
                End If
                ' LRBalByTotDepLiab and LRTotLnByTotDepLiab differ only in their middle segment;
                ' each literal must match its own column.
                If Not IsDBNull(dataReader("LRBalByTotDepLiab")) Then
                    psd_ssanalysis.LRBalByTotDepLiab = (DirectCast(dataReader("LRBalByTotDepLiab"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRBalByTotDepLiab")) Then
                    psd_ssanalysis.PerLRBalByTotDepLiab = (DirectCast(dataReader("PerLRBalByTotDepLiab"), System.Decimal))
                End If
                ' LRDmndDepByTotDep, LRSavDepByTotDep and LRTimeDepByTotDep are three independent
                ' columns.
                If Not IsDBNull(dataReader("LRDmndDepByTotDep")) Then
                    psd_ssanalysis.LRDmndDepByTotDep = (DirectCast(dataReader("LRDmndDepByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRDmndDepByTotDep")) Then
                    psd_ssanalysis.PerLRDmndDepByTotDep = (DirectCast(dataReader("PerLRDmndDepByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("LRSavDepByTotDep")) Then
                    psd_ssanalysis.LRSavDepByTotDep = (DirectCast(dataReader("LRSavDepByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRSavDepByTotDep")) Then
                    psd_ssanalysis.PerLRSavDepByTotDep = (DirectCast(dataReader("PerLRSavDepByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("LRTimeDepByTotDep")) Then
                    psd_ssanalysis.LRTimeDepByTotDep = (DirectCast(dataReader("LRTimeDepByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRTimeDepByTotDep")) Then
                    psd_ssanalysis.PerLRTimeDepByTotDep = (DirectCast(dataReader("PerLRTimeDepByTotDep"), System.Decimal))
                End If
                ' LRFrgnBBalByTotDep must be spelled exactly as stored, including the double B.
                If Not IsDBNull(dataReader("LRFrgnBBalByTotDep")) Then
                    psd_ssanalysis.LRFrgnBBalByTotDep = (DirectCast(dataReader("LRFrgnBBalByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRFrgnBBalByTotDep")) Then
                    psd_ssanalysis.PerLRFrgnBBalByTotDep = (DirectCast(dataReader("PerLRFrgnBBalByTotDep"), System.Decimal))
                End If
                ' LRCustFxdBalByTotDep uses "Fxd", while the balance group's CustFxBalance uses
                ' "Fx"; they are different columns.
                If Not IsDBNull(dataReader("LRCustFxdBalByTotDep")) Then
                    psd_ssanalysis.LRCustFxdBalByTotDep = (DirectCast(dataReader("LRCustFxdBalByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRCustFxdBalByTotDep")) Then
                    psd_ssanalysis.PerLRCustFxdBalByTotDep = (DirectCast(dataReader("PerLRCustFxdBalByTotDep"), System.Decimal))
                End If
                ' LRLiquidRatio is read as stored; nothing here compares it with IRLCBNLR or
                ' LiquidAssets.
                If Not IsDBNull(dataReader("LRLiquidRatio")) Then
                    psd_ssanalysis.LRLiquidRatio = (DirectCast(dataReader("LRLiquidRatio"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRLiquidRatio")) Then
                    psd_ssanalysis.PerLRLiquidRatio = (DirectCast(dataReader("PerLRLiquidRatio"), System.Decimal))
                End If
                ' LRFundingRatio follows the standard pair pattern.
                If Not IsDBNull(dataReader("LRFundingRatio")) Then
                    psd_ssanalysis.LRFundingRatio = (DirectCast(dataReader("LRFundingRatio"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRFundingRatio")) Then
                    psd_ssanalysis.PerLRFundingRatio = (DirectCast(dataReader("PerLRFundingRatio"), System.Decimal))
                End If
                ' LRLrgLiabDependence closes the LR group and is read like the rest.
                If Not IsDBNull(dataReader("LRLrgLiabDependence")) Then
                    psd_ssanalysis.LRLrgLiabDependence = (DirectCast(dataReader("LRLrgLiabDependence"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLRLrgLiabDependence")) Then
                    psd_ssanalysis.PerLRLrgLiabDependence = (DirectCast(dataReader("PerLRLrgLiabDependence"), System.Decimal))
                End If
                ' The MPDL columns hold one value per period bucket. Each bucket is a separate
                ' column, and the code does not require them to add up to TotalLiabilities.
                If Not IsDBNull(dataReader("MPDLUnd1Month")) Then
                    psd_ssanalysis.MPDLUnd1Month = (DirectCast(dataReader("MPDLUnd1Month"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPDLUnd1Month")) Then
                    psd_ssanalysis.PerMPDLUnd1Month = (DirectCast(dataReader("PerMPDLUnd1Month"), System.Decimal))
                End If
                ' MPDL1To3Months, MPDL3To6Months and MPDL6To12Months are independent reads; a NULL
                ' bucket does not shift its value into a neighbour.
                If Not IsDBNull(dataReader("MPDL1To3Months")) Then
                    psd_ssanalysis.MPDL1To3Months = (DirectCast(dataReader("MPDL1To3Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPDL1To3Months")) Then
                    psd_ssanalysis.PerMPDL1To3Months = (DirectCast(dataReader("PerMPDL1To3Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("MPDL3To6Months")) Then
                    psd_ssanalysis.MPDL3To6Months = (DirectCast(dataReader("MPDL3To6Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPDL3To6Months")) Then
                    psd_ssanalysis.PerMPDL3To6Months = (DirectCast(dataReader("PerMPDL3To6Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("MPDL6To12Months")) Then
                    psd_ssanalysis.MPDL6To12Months = (DirectCast(dataReader("MPDL6To12Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPDL6To12Months")) Then
                    psd_ssanalysis.PerMPDL6To12Months = (DirectCast(dataReader("PerMPDL6To12Months"), System.Decimal))
                End If
                ' MPDLOvr12Months is the last MPDL bucket. Any coverage of the buckets is defined
                ' by the table, not enforced here.
                If Not IsDBNull(dataReader("MPDLOvr12Months")) Then
                    psd_ssanalysis.MPDLOvr12Months = (DirectCast(dataReader("MPDLOvr12Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPDLOvr12Months")) Then
                    psd_ssanalysis.PerMPDLOvr12Months = (DirectCast(dataReader("PerMPDLOvr12Months"), System.Decimal))
                End If
                ' TotalLiabilities is stored and not summed from the five MPDL columns.
                If Not IsDBNull(dataReader("TotalLiabilities")) Then
                    psd_ssanalysis.TotalLiabilities = (DirectCast(dataReader("TotalLiabilities"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotalLiabilities")) Then
                    psd_ssanalysis.PerTotalLiabilities = (DirectCast(dataReader("PerTotalLiabilities"), System.Decimal))
                End If
                ' The MPLA buckets start here. They number six, not five, adding MPLA1To3Years and
                ' MPLAOvr3Years where MPDL had MPDLOvr12Months.
                If Not IsDBNull(dataReader("MPLAUnd1Month")) Then
                    psd_ssanalysis.MPLAUnd1Month = (DirectCast(dataReader("MPLAUnd1Month"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPLAUnd1Month")) Then
                    psd_ssanalysis.PerMPLAUnd1Month = (DirectCast(dataReader("PerMPLAUnd1Month"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("MPLA1To3Months")) Then
                    psd_ssanalysis.MPLA1To3Months = (DirectCast(dataReader("MPLA1To3Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPLA1To3Months")) Then
                    psd_ssanalysis.PerMPLA1To3Months = (DirectCast(dataReader("PerMPLA1To3Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("MPLA3To6Months")) Then
                    psd_ssanalysis.MPLA3To6Months = (DirectCast(dataReader("MPLA3To6Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPLA3To6Months")) Then
                    psd_ssanalysis.PerMPLA3To6Months = (DirectCast(dataReader("PerMPLA3To6Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("MPLA6To12Months")) Then
                    psd_ssanalysis.MPLA6To12Months = (DirectCast(dataReader("MPLA6To12Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPLA6To12Months")) Then
                    psd_ssanalysis.PerMPLA6To12Months = (DirectCast(dataReader("PerMPLA6To12Months"), System.Decimal))
                End If
                ' MPLA1To3Years ends in Years rather than Months; the literal must match that
                ' exactly.
                If Not IsDBNull(dataReader("MPLA1To3Years")) Then
                    psd_ssanalysis.MPLA1To3Years = (DirectCast(dataReader("MPLA1To3Years"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPLA1To3Years")) Then
                    psd_ssanalysis.PerMPLA1To3Years = (DirectCast(dataReader("PerMPLA1To3Years"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("MPLAOvr3Years")) Then
                    psd_ssanalysis.MPLAOvr3Years = (DirectCast(dataReader("MPLAOvr3Years"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMPLAOvr3Years")) Then
                    psd_ssanalysis.PerMPLAOvr3Years = (DirectCast(dataReader("PerMPLAOvr3Years"), System.Decimal))
                End If
                ' TotLoanAdvances is read as stored and not summed from the six MPLA buckets.
                If Not IsDBNull(dataReader("TotLoanAdvances")) Then
                    psd_ssanalysis.TotLoanAdvances = (DirectCast(dataReader("TotLoanAdvances"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotLoanAdvances")) Then
                    psd_ssanalysis.PerTotLoanAdvances = (DirectCast(dataReader("PerTotLoanAdvances"), System.Decimal))
                End If
                ' The CCI buckets use the same five period names as MPDL. Each is a separate
                ' decimal column read by name.
                If Not IsDBNull(dataReader("CCIUnd1Month")) Then
                    psd_ssanalysis.CCIUnd1Month = (DirectCast(dataReader("CCIUnd1Month"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCCIUnd1Month")) Then
                    psd_ssanalysis.PerCCIUnd1Month = (DirectCast(dataReader("PerCCIUnd1Month"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("CCI1To3Months")) Then
                    psd_ssanalysis.CCI1To3Months = (DirectCast(dataReader("CCI1To3Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCCI1To3Months")) Then
                    psd_ssanalysis.PerCCI1To3Months = (DirectCast(dataReader("PerCCI1To3Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("CCI3To6Months")) Then
                    psd_ssanalysis.CCI3To6Months = (DirectCast(dataReader("CCI3To6Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCCI3To6Months")) Then
                    psd_ssanalysis.PerCCI3To6Months = (DirectCast(dataReader("PerCCI3To6Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("CCI6To12Months")) Then
                    psd_ssanalysis.CCI6To12Months = (DirectCast(dataReader("CCI6To12Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCCI6To12Months")) Then
                    psd_ssanalysis.PerCCI6To12Months = (DirectCast(dataReader("PerCCI6To12Months"), System.Decimal))
                End If
                ' CCIOvr12Months ends the CCI buckets; no total for them is read in this block.
                If Not IsDBNull(dataReader("CCIOvr12Months")) Then
                    psd_ssanalysis.CCIOvr12Months = (DirectCast(dataReader("CCIOvr12Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCCIOvr12Months")) Then
                    psd_ssanalysis.PerCCIOvr12Months = (DirectCast(dataReader("PerCCIOvr12Months"), System.Decimal))
                End If
                ' The MCCI columns repeat the CCI bucket names with an extra M. Swapping the two
                ' prefixes would read the wrong column without any error.
                If Not IsDBNull(dataReader("MCCIUnd1Month")) Then
                    psd_ssanalysis.MCCIUnd1Month = (DirectCast(dataReader("MCCIUnd1Month"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMCCIUnd1Month")) Then
                    psd_ssanalysis.PerMCCIUnd1Month = (DirectCast(dataReader("PerMCCIUnd1Month"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("MCCI1To3Months")) Then
                    psd_ssanalysis.MCCI1To3Months = (DirectCast(dataReader("MCCI1To3Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMCCI1To3Months")) Then
                    psd_ssanalysis.PerMCCI1To3Months = (DirectCast(dataReader("PerMCCI1To3Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("MCCI3To6Months")) Then
                    psd_ssanalysis.MCCI3To6Months = (DirectCast(dataReader("MCCI3To6Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMCCI3To6Months")) Then
                    psd_ssanalysis.PerMCCI3To6Months = (DirectCast(dataReader("PerMCCI3To6Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("MCCI6To12Months")) Then
                    psd_ssanalysis.MCCI6To12Months = (DirectCast(dataReader("MCCI6To12Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMCCI6To12Months")) Then
                    psd_ssanalysis.PerMCCI6To12Months = (DirectCast(dataReader("PerMCCI6To12Months"), System.Decimal))
                End If
                ' MCCIOvr12Months closes the MCCI buckets.
                If Not IsDBNull(dataReader("MCCIOvr12Months")) Then
                    psd_ssanalysis.MCCIOvr12Months = (DirectCast(dataReader("MCCIOvr12Months"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerMCCIOvr12Months")) Then
                    psd_ssanalysis.PerMCCIOvr12Months = (DirectCast(dataReader("PerMCCIOvr12Months"), System.Decimal))
                End If
                ' PerformingLoans starts the loan-quality group; the standard per-column rules
                ' apply.
                If Not IsDBNull(dataReader("PerformingLoans")) Then
                    psd_ssanalysis.PerformingLoans = (DirectCast(dataReader("PerformingLoans"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerPerformingLoans")) Then
                    psd_ssanalysis.PerPerformingLoans = (DirectCast(dataReader("PerPerformingLoans"), System.Decimal))
                End If
                ' The three NPL-prefixed loan columns are independent reads, each with its own Per
                ' partner.
                If Not IsDBNull(dataReader("NPLSubStdLoans")) Then
                    psd_ssanalysis.NPLSubStdLoans = (DirectCast(dataReader("NPLSubStdLoans"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerNPLSubStdLoans")) Then
                    psd_ssanalysis.PerNPLSubStdLoans = (DirectCast(dataReader("PerNPLSubStdLoans"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("NPLDoubtLoans")) Then
                    psd_ssanalysis.NPLDoubtLoans = (DirectCast(dataReader("NPLDoubtLoans"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerNPLDoubtLoans")) Then
                    psd_ssanalysis.PerNPLDoubtLoans = (DirectCast(dataReader("PerNPLDoubtLoans"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("NPLLostLoans")) Then
                    psd_ssanalysis.NPLLostLoans = (DirectCast(dataReader("NPLLostLoans"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerNPLLostLoans")) Then
                    psd_ssanalysis.PerNPLLostLoans = (DirectCast(dataReader("PerNPLLostLoans"), System.Decimal))
                End If
                ' TotNonPerfLoans is stored, not summed from the three NPL loan columns.
                If Not IsDBNull(dataReader("TotNonPerfLoans")) Then
                    psd_ssanalysis.TotNonPerfLoans = (DirectCast(dataReader("TotNonPerfLoans"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotNonPerfLoans")) Then
                    psd_ssanalysis.PerTotNonPerfLoans = (DirectCast(dataReader("PerTotNonPerfLoans"), System.Decimal))
                End If
                ' TotalLoans is read directly and not computed from PerformingLoans and
                ' TotNonPerfLoans.
                If Not IsDBNull(dataReader("TotalLoans")) Then
                    psd_ssanalysis.TotalLoans = (DirectCast(dataReader("TotalLoans"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerTotalLoans")) Then
                    psd_ssanalysis.PerTotalLoans = (DirectCast(dataReader("PerTotalLoans"), System.Decimal))
                End If
                ' NPLByTotLnGross is a stored figure; no division happens here.
                If Not IsDBNull(dataReader("NPLByTotLnGross")) Then
                    psd_ssanalysis.NPLByTotLnGross = (DirectCast(dataReader("NPLByTotLnGross"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerNPLByTotLnGross")) Then
                    psd_ssanalysis.PerNPLByTotLnGross = (DirectCast(dataReader("PerNPLByTotLnGross"), System.Decimal))
                End If
                ' LLPByTotLnGross and LLPByNPL share a stem but are separate columns with separate
                ' properties.
                If Not IsDBNull(dataReader("LLPByTotLnGross")) Then
                    psd_ssanalysis.LLPByTotLnGross = (DirectCast(dataReader("LLPByTotLnGross"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLLPByTotLnGross")) Then
                    psd_ssanalysis.PerLLPByTotLnGross = (DirectCast(dataReader("PerLLPByTotLnGross"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("LLPByNPL")) Then
                    psd_ssanalysis.LLPByNPL = (DirectCast(dataReader("LLPByNPL"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLLPByNPL")) Then
                    psd_ssanalysis.PerLLPByNPL = (DirectCast(dataReader("PerLLPByNPL"), System.Decimal))
                End If
                ' NPLByCapReserve follows the standard pair pattern.
                If Not IsDBNull(dataReader("NPLByCapReserve")) Then
                    psd_ssanalysis.NPLByCapReserve = (DirectCast(dataReader("NPLByCapReserve"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerNPLByCapReserve")) Then
                    psd_ssanalysis.PerNPLByCapReserve = (DirectCast(dataReader("PerNPLByCapReserve"), System.Decimal))
                End If
                ' LoanYield is read as stored.
                If Not IsDBNull(dataReader("LoanYield")) Then
                    psd_ssanalysis.LoanYield = (DirectCast(dataReader("LoanYield"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLoanYield")) Then
                    psd_ssanalysis.PerLoanYield = (DirectCast(dataReader("PerLoanYield"), System.Decimal))
                End If
                ' LoanLossChargeOff ends the loan-quality group; it is read like the others.
                If Not IsDBNull(dataReader("LoanLossChargeOff")) Then
                    psd_ssanalysis.LoanLossChargeOff = (DirectCast(dataReader("LoanLossChargeOff"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerLoanLossChargeOff")) Then
                    psd_ssanalysis.PerLoanLossChargeOff = (DirectCast(dataReader("PerLoanLossChargeOff"), System.Decimal))
                End If
                ' The CAR group starts here. CARTier1Capital is a separate column from
                ' Tier1Capital, and neither is copied from the other.
                If Not IsDBNull(dataReader("CARTier1Capital")) Then
                    psd_ssanalysis.CARTier1Capital = (DirectCast(dataReader("CARTier1Capital"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCARTier1Capital")) Then
                    psd_ssanalysis.PerCARTier1Capital = (DirectCast(dataReader("PerCARTier1Capital"), System.Decimal))
                End If
                ' CARTier2Capital and Tier2Capital are likewise independent.
                If Not IsDBNull(dataReader("CARTier2Capital")) Then
                    psd_ssanalysis.CARTier2Capital = (DirectCast(dataReader("CARTier2Capital"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCARTier2Capital")) Then
                    psd_ssanalysis.PerCARTier2Capital = (DirectCast(dataReader("PerCARTier2Capital"), System.Decimal))
                End If
                ' CARAdjCapital is stored and not derived from the CAR tier columns.
                If Not IsDBNull(dataReader("CARAdjCapital")) Then
                    psd_ssanalysis.CARAdjCapital = (DirectCast(dataReader("CARAdjCapital"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCARAdjCapital")) Then
                    psd_ssanalysis.PerCARAdjCapital = (DirectCast(dataReader("PerCARAdjCapital"), System.Decimal))
                End If
                ' CARRiskWeightAsst is read directly.
                If Not IsDBNull(dataReader("CARRiskWeightAsst")) Then
                    psd_ssanalysis.CARRiskWeightAsst = (DirectCast(dataReader("CARRiskWeightAsst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCARRiskWeightAsst")) Then
                    psd_ssanalysis.PerCARRiskWeightAsst = (DirectCast(dataReader("PerCARRiskWeightAsst"), System.Decimal))
                End If
                ' CARAdjCptlByRisWAsst is a stored figure. It is not computed here as
                ' CARAdjCapital over CARRiskWeightAsst.
                If Not IsDBNull(dataReader("CARAdjCptlByRisWAsst")) Then
                    psd_ssanalysis.CARAdjCptlByRisWAsst = (DirectCast(dataReader("CARAdjCptlByRisWAsst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCARAdjCptlByRisWAsst")) Then
                    psd_ssanalysis.PerCARAdjCptlByRisWAsst = (DirectCast(dataReader("PerCARAdjCptlByRisWAsst"), System.Decimal))
                End If
                ' CARAdjCptlRatio and CARAdjCptlByRisWAsst are different columns and must not be
                ' merged.
                If Not IsDBNull(dataReader("CARAdjCptlRatio")) Then
                    psd_ssanalysis.CARAdjCptlRatio = (DirectCast(dataReader("CARAdjCptlRatio"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCARAdjCptlRatio")) Then
                    psd_ssanalysis.PerCARAdjCptlRatio = (DirectCast(dataReader("PerCARAdjCptlRatio"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("CARTotFxdAsstByCptl")) Then
                    psd_ssanalysis.CARTotFxdAsstByCptl = (DirectCast(dataReader("CARTotFxdAsstByCptl"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCARTotFxdAsstByCptl")) Then
                    psd_ssanalysis.PerCARTotFxdAsstByCptl = (DirectCast(dataReader("PerCARTotFxdAsstByCptl"), System.Decimal))
                End If
                ' The CART-prefixed names add a T to CAR; the literal must keep it.
                If Not IsDBNull(dataReader("CARTCptlFormRatio")) Then
                    psd_ssanalysis.CARTCptlFormRatio = (DirectCast(dataReader("CARTCptlFormRatio"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCARTCptlFormRatio")) Then
                    psd_ssanalysis.PerCARTCptlFormRatio = (DirectCast(dataReader("PerCARTCptlFormRatio"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("CARTDividPayout")) Then
                    psd_ssanalysis.CARTDividPayout = (DirectCast(dataReader("CARTDividPayout"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerCARTDividPayout")) Then
                    psd_ssanalysis.PerCARTDividPayout = (DirectCast(dataReader("PerCARTDividPayout"), System.Decimal))
                End If
                ' The EB group starts here; each value is read as an exact Decimal with a Per
                ' partner.
                If Not IsDBNull(dataReader("EBFundBased")) Then
                    psd_ssanalysis.EBFundBased = (DirectCast(dataReader("EBFundBased"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerEBFundBased")) Then
                    psd_ssanalysis.PerEBFundBased = (DirectCast(dataReader("PerEBFundBased"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("EBForeignExchange")) Then
                    psd_ssanalysis.EBForeignExchange = (DirectCast(dataReader("EBForeignExchange"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerEBForeignExchange")) Then
                    psd_ssanalysis.PerEBForeignExchange = (DirectCast(dataReader("PerEBForeignExchange"), System.Decimal))
                End If
                ' "EBCommisions" uses a single m, unlike INCSTCommissions. Each literal must match
                ' its own column as stored.
                If Not IsDBNull(dataReader("EBCommisions")) Then
                    psd_ssanalysis.EBCommisions = (DirectCast(dataReader("EBCommisions"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerEBCommisions")) Then
                    psd_ssanalysis.PerEBCommisions = (DirectCast(dataReader("PerEBCommisions"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("EBFeesOther")) Then
                    psd_ssanalysis.EBFeesOther = (DirectCast(dataReader("EBFeesOther"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerEBFeesOther")) Then
                    psd_ssanalysis.PerEBFeesOther = (DirectCast(dataReader("PerEBFeesOther"), System.Decimal))
                End If
                ' SIAvgEmployees is still cast to Decimal. If the table stores it as an integer
                ' column, the value arrives as Int32 and this DirectCast throws.
                If Not IsDBNull(dataReader("SIAvgEmployees")) Then
                    psd_ssanalysis.SIAvgEmployees = (DirectCast(dataReader("SIAvgEmployees"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerSIAvgEmployees")) Then
                    psd_ssanalysis.PerSIAvgEmployees = (DirectCast(dataReader("PerSIAvgEmployees"), System.Decimal))
                End If
                ' SIAvgStaffCTC follows the standard pair pattern.
                If Not IsDBNull(dataReader("SIAvgStaffCTC")) Then
                    psd_ssanalysis.SIAvgStaffCTC = (DirectCast(dataReader("SIAvgStaffCTC"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerSIAvgStaffCTC")) Then
                    psd_ssanalysis.PerSIAvgStaffCTC = (DirectCast(dataReader("PerSIAvgStaffCTC"), System.Decimal))
                End If
                ' SINetEarnings is its own column and is not copied from NetEarnings.
                If Not IsDBNull(dataReader("SINetEarnings")) Then
                    psd_ssanalysis.SINetEarnings = (DirectCast(dataReader("SINetEarnings"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerSINetEarnings")) Then
                    psd_ssanalysis.PerSINetEarnings = (DirectCast(dataReader("PerSINetEarnings"), System.Decimal))
                End If
                ' SICTCByNetEarnings and SICTCByOpExpenses are stored figures; no division happens
                ' in this loop.
                If Not IsDBNull(dataReader("SICTCByNetEarnings")) Then
                    psd_ssanalysis.SICTCByNetEarnings = (DirectCast(dataReader("SICTCByNetEarnings"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerSICTCByNetEarnings")) Then
                    psd_ssanalysis.PerSICTCByNetEarnings = (DirectCast(dataReader("PerSICTCByNetEarnings"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("SICTCByOpExpenses")) Then
                    psd_ssanalysis.SICTCByOpExpenses = (DirectCast(dataReader("SICTCByOpExpenses"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerSICTCByOpExpenses")) Then
                    psd_ssanalysis.PerSICTCByOpExpenses = (DirectCast(dataReader("PerSICTCByOpExpenses"), System.Decimal))
                End If
                ' The IR-prefixed columns begin here. Their sub-prefixes IRCA, IRA, IRL and IREP
                ' are part of each literal and must match exactly.
                If Not IsDBNull(dataReader("IRCAAdjCptWeiAsst")) Then
                    psd_ssanalysis.IRCAAdjCptWeiAsst = (DirectCast(dataReader("IRCAAdjCptWeiAsst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRCAAdjCptWeiAsst")) Then
                    psd_ssanalysis.PerIRCAAdjCptWeiAsst = (DirectCast(dataReader("PerIRCAAdjCptWeiAsst"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IRCATier1Cpt")) Then
                    psd_ssanalysis.IRCATier1Cpt = (DirectCast(dataReader("IRCATier1Cpt"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRCATier1Cpt")) Then
                    psd_ssanalysis.PerIRCATier1Cpt = (DirectCast(dataReader("PerIRCATier1Cpt"), System.Decimal))
                End If
                ' IRANPLByLoans and NPLByTotLnGross are separate columns, read independently.
                If Not IsDBNull(dataReader("IRANPLByLoans")) Then
                    psd_ssanalysis.IRANPLByLoans = (DirectCast(dataReader("IRANPLByLoans"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRANPLByLoans")) Then
                    psd_ssanalysis.PerIRANPLByLoans = (DirectCast(dataReader("PerIRANPLByLoans"), System.Decimal))
                End If
                ' IRALLProvByLn must match the stored name exactly, including the doubled L.
                If Not IsDBNull(dataReader("IRALLProvByLn")) Then
                    psd_ssanalysis.IRALLProvByLn = (DirectCast(dataReader("IRALLProvByLn"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRALLProvByLn")) Then
                    psd_ssanalysis.PerIRALLProvByLn = (DirectCast(dataReader("PerIRALLProvByLn"), System.Decimal))
                End If
                ' IRLLProvByNPLn starts with IRL, not IRA, even though it sits next to the IRA
                ' columns; the literal must stay as written.
                If Not IsDBNull(dataReader("IRLLProvByNPLn")) Then
                    psd_ssanalysis.IRLLProvByNPLn = (DirectCast(dataReader("IRLLProvByNPLn"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRLLProvByNPLn")) Then
                    psd_ssanalysis.PerIRLLProvByNPLn = (DirectCast(dataReader("PerIRLLProvByNPLn"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IRLLAByTotDep")) Then
                    psd_ssanalysis.IRLLAByTotDep = (DirectCast(dataReader("IRLLAByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRLLAByTotDep")) Then
                    psd_ssanalysis.PerIRLLAByTotDep = (DirectCast(dataReader("PerIRLLAByTotDep"), System.Decimal))
                End If
                ' IRLTotLnBy is a complete column name as written; it maps to the property of the
                ' same name.
                If Not IsDBNull(dataReader("IRLTotLnBy")) Then
                    psd_ssanalysis.IRLTotLnBy = (DirectCast(dataReader("IRLTotLnBy"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRLTotLnBy")) Then
                    psd_ssanalysis.PerIRLTotLnBy = (DirectCast(dataReader("PerIRLTotLnBy"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IRLDDByTotDep")) Then
                    psd_ssanalysis.IRLDDByTotDep = (DirectCast(dataReader("IRLDDByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRLDDByTotDep")) Then
                    psd_ssanalysis.PerIRLDDByTotDep = (DirectCast(dataReader("PerIRLDDByTotDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IRLSaveDep")) Then
                    psd_ssanalysis.IRLSaveDep = (DirectCast(dataReader("IRLSaveDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRLSaveDep")) Then
                    psd_ssanalysis.PerIRLSaveDep = (DirectCast(dataReader("PerIRLSaveDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IRLTimeDep")) Then
                    psd_ssanalysis.IRLTimeDep = (DirectCast(dataReader("IRLTimeDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRLTimeDep")) Then
                    psd_ssanalysis.PerIRLTimeDep = (DirectCast(dataReader("PerIRLTimeDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IRLPubSecDep")) Then
                    psd_ssanalysis.IRLPubSecDep = (DirectCast(dataReader("IRLPubSecDep"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRLPubSecDep")) Then
                    psd_ssanalysis.PerIRLPubSecDep = (DirectCast(dataReader("PerIRLPubSecDep"), System.Decimal))
                End If
                ' IRLCBNLR and IRLCBNCRes are separate columns, each with its own Per partner.
                If Not IsDBNull(dataReader("IRLCBNLR")) Then
                    psd_ssanalysis.IRLCBNLR = (DirectCast(dataReader("IRLCBNLR"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRLCBNLR")) Then
                    psd_ssanalysis.PerIRLCBNLR = (DirectCast(dataReader("PerIRLCBNLR"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IRLCBNCRes")) Then
                    psd_ssanalysis.IRLCBNCRes = (DirectCast(dataReader("IRLCBNCRes"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIRLCBNCRes")) Then
                    psd_ssanalysis.PerIRLCBNCRes = (DirectCast(dataReader("PerIRLCBNCRes"), System.Decimal))
                End If
                ' The IREP columns are read like the rest. IREPROE and IREPROA are independent of
                ' PRReturnOnEquity and PRReturnOnAssets.
                If Not IsDBNull(dataReader("IREPROE")) Then
                    psd_ssanalysis.IREPROE = (DirectCast(dataReader("IREPROE"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIREPROE")) Then
                    psd_ssanalysis.PerIREPROE = (DirectCast(dataReader("PerIREPROE"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IREPROA")) Then
                    psd_ssanalysis.IREPROA = (DirectCast(dataReader("IREPROA"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIREPROA")) Then
                    psd_ssanalysis.PerIREPROA = (DirectCast(dataReader("PerIREPROA"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IREPNIM")) Then
                    psd_ssanalysis.IREPNIM = (DirectCast(dataReader("IREPNIM"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIREPNIM")) Then
                    psd_ssanalysis.PerIREPNIM = (DirectCast(dataReader("PerIREPNIM"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IREPOpExp")) Then
                    psd_ssanalysis.IREPOpExp = (DirectCast(dataReader("IREPOpExp"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIREPOpExp")) Then
                    psd_ssanalysis.PerIREPOpExp = (DirectCast(dataReader("PerIREPOpExp"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IREPGrossEarn")) Then
                    psd_ssanalysis.IREPGrossEarn = (DirectCast(dataReader("IREPGrossEarn"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIREPGrossEarn")) Then
                    psd_ssanalysis.PerIREPGrossEarn = (DirectCast(dataReader("PerIREPGrossEarn"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("IREPStaffCTC")) Then
                    psd_ssanalysis.IREPStaffCTC = (DirectCast(dataReader("IREPStaffCTC"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIREPStaffCTC")) Then
                    psd_ssanalysis.PerIREPStaffCTC = (DirectCast(dataReader("PerIREPStaffCTC"), System.Decimal))
                End If
                ' IREPEarnPerShare must hold a decimal-typed value for the cast to succeed.
                If Not IsDBNull(dataReader("IREPEarnPerShare")) Then
                    psd_ssanalysis.IREPEarnPerShare = (DirectCast(dataReader("IREPEarnPerShare"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerIREPEarnPerShare")) Then
                    psd_ssanalysis.PerIREPEarnPerShare = (DirectCast(dataReader("PerIREPEarnPerShare"), System.Decimal))
                End If
                ' The BR group starts here. Every BR column, including the score and rating ones,
                ' is cast to Decimal, not Int32.
                If Not IsDBNull(dataReader("BRCaptAdeq")) Then
                    psd_ssanalysis.BRCaptAdeq = (DirectCast(dataReader("BRCaptAdeq"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRCaptAdeq")) Then
                    psd_ssanalysis.PerBRCaptAdeq = (DirectCast(dataReader("PerBRCaptAdeq"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRAsstQuty")) Then
                    psd_ssanalysis.BRAsstQuty = (DirectCast(dataReader("BRAsstQuty"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRAsstQuty")) Then
                    psd_ssanalysis.PerBRAsstQuty = (DirectCast(dataReader("PerBRAsstQuty"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRLiquidity")) Then
                    psd_ssanalysis.BRLiquidity = (DirectCast(dataReader("BRLiquidity"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRLiquidity")) Then
                    psd_ssanalysis.PerBRLiquidity = (DirectCast(dataReader("PerBRLiquidity"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRProfitability")) Then
                    psd_ssanalysis.BRProfitability = (DirectCast(dataReader("BRProfitability"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRProfitability")) Then
                    psd_ssanalysis.PerBRProfitability = (DirectCast(dataReader("PerBRProfitability"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRContLiab")) Then
                    psd_ssanalysis.BRContLiab = (DirectCast(dataReader("BRContLiab"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRContLiab")) Then
                    psd_ssanalysis.PerBRContLiab = (DirectCast(dataReader("PerBRContLiab"), System.Decimal))
                End If
                ' BRQuantScore is stored; it is not summed from the BR columns before it.
                If Not IsDBNull(dataReader("BRQuantScore")) Then
                    psd_ssanalysis.BRQuantScore = (DirectCast(dataReader("BRQuantScore"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRQuantScore")) Then
                    psd_ssanalysis.PerBRQuantScore = (DirectCast(dataReader("PerBRQuantScore"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRMngQuality")) Then
                    psd_ssanalysis.BRMngQuality = (DirectCast(dataReader("BRMngQuality"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRMngQuality")) Then
                    psd_ssanalysis.PerBRMngQuality = (DirectCast(dataReader("PerBRMngQuality"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRPubConf")) Then
                    psd_ssanalysis.BRPubConf = (DirectCast(dataReader("BRPubConf"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRPubConf")) Then
                    psd_ssanalysis.PerBRPubConf = (DirectCast(dataReader("PerBRPubConf"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRMrktDom")) Then
                    psd_ssanalysis.BRMrktDom = (DirectCast(dataReader("BRMrktDom"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRMrktDom")) Then
                    psd_ssanalysis.PerBRMrktDom = (DirectCast(dataReader("PerBRMrktDom"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRQltyOfFin")) Then
                    psd_ssanalysis.BRQltyOfFin = (DirectCast(dataReader("BRQltyOfFin"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRQltyOfFin")) Then
                    psd_ssanalysis.PerBRQltyOfFin = (DirectCast(dataReader("PerBRQltyOfFin"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRExRating")) Then
                    psd_ssanalysis.BRExRating = (DirectCast(dataReader("BRExRating"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRExRating")) Then
                    psd_ssanalysis.PerBRExRating = (DirectCast(dataReader("PerBRExRating"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("BRStPrBeh")) Then
                    psd_ssanalysis.BRStPrBeh = (DirectCast(dataReader("BRStPrBeh"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRStPrBeh")) Then
                    psd_ssanalysis.PerBRStPrBeh = (DirectCast(dataReader("PerBRStPrBeh"), System.Decimal))
                End If
                ' BRQltyScore is read directly and not computed from the BR quality columns before
                ' it.
                If Not IsDBNull(dataReader("BRQltyScore")) Then
                    psd_ssanalysis.BRQltyScore = (DirectCast(dataReader("BRQltyScore"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("PerBRQltyScore")) Then
                    psd_ssanalysis.PerBRQltyScore = (DirectCast(dataReader("PerBRQltyScore"), System.Decimal))
                End If
                ' BRRating is a stored Decimal. If the table held it as text or as an integer
                ' type, this cast would throw.
                If Not IsDBNull(dataReader("BRRating")) Then
                    psd_ssanalysis.BRRating = (DirectCast(dataReader("BRRating"), System.Decimal))
                End If
                ' PerBRRating is the last Per-prefixed column; the audit columns after it have no
                ' partners.
                If Not IsDBNull(dataReader("PerBRRating")) Then
                    psd_ssanalysis.PerBRRating = (DirectCast(dataReader("PerBRRating"), System.Decimal))
                End If
                ' The audit columns return to Int32 and DateTime. CreatedBy must arrive as exactly
                ' Int32, with the same unboxing rule as the key.
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    psd_ssanalysis.CreatedBy = (DirectCast(dataReader("CreatedBy"), System.Int32))
                End If
                ' CreatedOn must be a DateTime. A NULL leaves the property as constructed.
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    psd_ssanalysis.CreatedOn = (DirectCast(dataReader("CreatedOn"), System.DateTime))
                End If
                ' LastModifiedBy follows the CreatedBy rule; no partner column is read for it.
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    psd_ssanalysis.LastModifiedBy = (DirectCast(dataReader("LastModifiedBy"), System.Int32))
                End If
                ' LastModifiedOn is the last column read for the row. After it, the object holds
                ' every non-NULL value this method maps.
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    psd_ssanalysis.LastModifiedOn = (DirectCast(dataReader("LastModifiedOn"), System.DateTime))
                End If

                ' Added only after all its columns are read, so the list never holds a half-filled
                ' row. If a read throws, this row is not added.
                psd_ssanalysisList.Add(psd_ssanalysis)
            Loop

            ' Rows appear in the order the reader returned them. Retrieve adds no order by, so
            ' callers that need a stable order must sort the list themselves.
            Return psd_ssanalysisList
        End Function

#End Region

    End Class
End Namespace
