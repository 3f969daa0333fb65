' Each public function runs the SQL Server stored procedure of the same name through Enterprise
' Library's Database and returns whatever result sets it produces as a DataSet. Shorter overloads
' supply Nothing for the transaction and/or the connection string name and pass everything else on
' to the overload that does the work, and the ByRef arguments travel the whole way. That overload
' resolves a Database, builds a stored-procedure command, and adds one parameter per argument,
' turning missing values into DBNull. It then runs the command either on its own or inside the
' caller's transaction. Afterwards it copies any non-NULL output and return values back into the
' ByRef arguments.
Option Strict On
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

            ''' <summary>
            ''' Runs pr_x_calcIntForFdPreMature with the caller's transaction, or with no
            ''' transaction when it is Nothing. The four p_out_ amounts are in/out: the caller's
            ''' current values are sent, and each is overwritten only when the procedure hands back
            ''' a non-NULL value. return_value receives the procedure's RETURN status. The DataSet
            ''' holds any rows the procedure selects, one table per result set.
            ''' </summary>
            Public Shared Function pr_x_calcIntForFdPreMature( _
                                   transaction As DbTransaction, _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_accountid As Nullable(Of Int32), _
              ByVal p_interestrate As Nullable(Of [Decimal]), _
              ByRef p_out_interestamount As Nullable(Of [Decimal]), _
              ByRef p_out_interestamountqtrs As Nullable(Of [Decimal]), _
              ByRef p_out_interestamountmonths As Nullable(Of [Decimal]), _
              ByRef p_out_interestamountdays As Nullable(Of [Decimal]), _
              ByVal debug As Nullable(Of Boolean), _
                    connectionStringName As String _
        ) As DataSet
               
            
                ' An empty connectionStringName is treated the same as Nothing. Both cases use
                ' ConfigManager.ConnectionStringName, so passing "" does not select a differently
                ' named entry.
                Dim db As Database
                          If String.IsNullOrEmpty(connectionStringName) Then
                              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                          Else
                              db = DatabaseFactory.CreateDatabase(connectionStringName)
                          End If

                ' The command's parameters are added in the order below and matched by name. Each
                ' name must be written exactly as it is reused later in Parameters(...) and
                ' GetParameterValue(...).
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_calcIntForFdPreMature")

                ' A ReturnValue parameter is output-only in ADO.NET, so the return_value passed in
                ' is not sent to the server; only its result on the way back matters.
                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
               ' A Nullable with no value becomes DBNull.Value, so the procedure receives SQL NULL
               ' rather than a default such as 0. The same pattern repeats for every optional
               ' input below.
               If p_accountid.HasValue Then
                        db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountid)
               Else
                        db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               If p_interestrate.HasValue Then
                        db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_interestrate)

               Else
                        db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If
                ' The parameter is cast to IDbDataParameter to reach Scale, which declares two
                ' digits after the decimal point for @p_interestRate. This has to happen after
                ' AddParameter, because the parameter exists in dbCommand.Parameters only once it
                ' has been added.
                CType(dbCommand.Parameters("@p_interestRate"), IDbDataParameter).Scale = 2

                ' These four are InputOutput rather than Output, so the caller's starting values
                ' are sent in. If a ByRef amount is Nothing on entry, the server receives no input
                ' value for it.
                db.AddParameter(dbCommand, "@p_out_interestAmount", DbType.Currency, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_interestamount)
                db.AddParameter(dbCommand, "@p_out_interestAmountQtrs", DbType.Currency, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_interestamountqtrs)
                db.AddParameter(dbCommand, "@p_out_interestAmountMonths", DbType.Currency, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_interestamountmonths)
                db.AddParameter(dbCommand, "@p_out_interestAmountDays", DbType.Currency, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_interestamountdays)

               If debug.HasValue Then
                        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
               Else
                        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

                ' Setting the timeout inside the Try means that a failure from here onward still
                ' reaches the Finally block's connection handling.
                Try
                    dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                   Dim _result As DataSet
                    ' With no transaction the Database manages its own connection. With a
                    ' transaction, the command runs on that transaction's connection, so it takes
                    ' part in the caller's commit or rollback.
                    If transaction Is Nothing Then
                         _result = db.ExecuteDataSet(dbCommand)
                        Else
                         _result = db.ExecuteDataSet(dbCommand, transaction)
                        End If
                   ' Output values can only be read after execution. A DBNull result leaves the
                   ' ByRef argument exactly as the caller passed it in; for example, a
                   ' return_value of 5 on entry stays 5 if the status comes back NULL.
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                        return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                   End If
                   ' Currency values come back boxed as Decimal, which DirectCast unboxes directly
                   ' into Nullable(Of Decimal). Each amount is read and assigned independently, so
                   ' one NULL does not stop the others from being copied.
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_interestAmount")) Then
                        p_out_interestamount = DirectCast(db.GetParameterValue(dbCommand, "@p_out_interestAmount"), Nullable(Of [Decimal]))
                   End If
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_interestAmountQtrs")) Then
                        p_out_interestamountqtrs = DirectCast(db.GetParameterValue(dbCommand, "@p_out_interestAmountQtrs"), Nullable(Of [Decimal]))
                   End If
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_interestAmountMonths")) Then
                        p_out_interestamountmonths = DirectCast(db.GetParameterValue(dbCommand, "@p_out_interestAmountMonths"), Nullable(Of [Decimal]))
                   End If
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_interestAmountDays")) Then
                        p_out_interestamountdays = DirectCast(db.GetParameterValue(dbCommand, "@p_out_interestAmountDays"), Nullable(Of [Decimal]))
                   End If
                    Return _result
                Catch ex As Exception
                    Throw ex
                Finally
                   ' The connection is closed only when this method is not inside a transaction. A
                   ' transaction's connection belongs to whoever created it and must stay open
                   ' until that caller commits or rolls back. The Nothing and Open checks keep
                   ' Close from being called on a connection that was never attached or is already
                   ' closed.
                   If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                       dbCommand.Connection.Close()
                   End If
                End Try

        End Function

             ''' <summary>
             ''' Shortest overload. It uses no transaction and the default connection name, and it
             ''' still updates return_value and [error] for the caller.
             ''' </summary>
             Public Shared Function pr_x_cashBookDetails( _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_asondate As Nullable(Of DateTime), _
              ByVal p_resulttype As String, _
              ByVal p_isshowclearingorreport As Nullable(Of [Byte]), _
              ByVal p_accountheadid As Nullable(Of Int32), _
              ByVal p_currentfinyearid As Nullable(Of Int32), _
              ByVal p_orgelementid As Nullable(Of Int32), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean) _
        ) As DataSet

             ' VB names are case-insensitive, so Pr_x_cashBookDetails resolves to the
             ' eleven-argument pr_x_cashBookDetails overload. Because return_value and [error] are
             ' ByRef at every level, values written there reach this method's caller.
             Return Pr_x_cashBookDetails(Nothing,return_value ,p_asondate ,p_resulttype ,p_isshowclearingorreport ,p_accountheadid ,p_currentfinyearid ,p_orgelementid ,[error] ,debug, Nothing)
             End Function

             ''' <summary>
             ''' Runs outside any transaction against the named connection. Passing Nothing or an
             ''' empty name falls back to the configured default.
             ''' </summary>
             Public Shared Function pr_x_cashBookDetails( _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_asondate As Nullable(Of DateTime), _
              ByVal p_resulttype As String, _
              ByVal p_isshowclearingorreport As Nullable(Of [Byte]), _
              ByVal p_accountheadid As Nullable(Of Int32), _
              ByVal p_currentfinyearid As Nullable(Of Int32), _
              ByVal p_orgelementid As Nullable(Of Int32), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean), _
                    connectionStringName As String _
        ) As DataSet

             ' Delegates with a Nothing transaction, so the full overload executes standalone and
             ' closes its connection afterward.
             Return Pr_x_cashBookDetails(Nothing,return_value ,p_asondate ,p_resulttype ,p_isshowclearingorreport ,p_accountheadid ,p_currentfinyearid ,p_orgelementid ,[error] ,debug, connectionStringName)
             End Function

       
        ''' <summary>
        ''' Runs inside the given transaction on the default connection name.
        ''' </summary>
        Public Shared Function pr_x_cashBookDetails( _
                                transaction As DbTransaction, _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_asondate As Nullable(Of DateTime), _
              ByVal p_resulttype As String, _
              ByVal p_isshowclearingorreport As Nullable(Of [Byte]), _
              ByVal p_accountheadid As Nullable(Of Int32), _
              ByVal p_currentfinyearid As Nullable(Of Int32), _
              ByVal p_orgelementid As Nullable(Of Int32), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean) _
        ) As DataSet
                                 ' Passing Nothing as the connection name means the full overload
                                 ' looks it up through ConfigManager.ConnectionStringName.
                                 Return Pr_x_cashBookDetails(transaction,return_value ,p_asondate ,p_resulttype ,p_isshowclearingorreport ,p_accountheadid ,p_currentfinyearid ,p_orgelementid ,[error] ,debug, Nothing)
        End Function

        ''' <summary>
        ''' Does the work for every pr_x_cashBookDetails overload. It sends the date, result type,
        ''' flag byte and id filters, and exchanges [error] in both directions. Missing Nullable
        ''' inputs and a Nothing p_resulttype become SQL NULL.
        ''' </summary>
        Public Shared Function pr_x_cashBookDetails( _
                                transaction As DbTransaction, _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_asondate As Nullable(Of DateTime), _
              ByVal p_resulttype As String, _
              ByVal p_isshowclearingorreport As Nullable(Of [Byte]), _
              ByVal p_accountheadid As Nullable(Of Int32), _
              ByVal p_currentfinyearid As Nullable(Of Int32), _
              ByVal p_orgelementid As Nullable(Of Int32), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean), _
                    connectionStringName As String _
        ) As DataSet
               
            
                Dim db As Database
                          If String.IsNullOrEmpty(connectionStringName) Then
                              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                          Else
                              db = DatabaseFactory.CreateDatabase(connectionStringName)
                          End If

                ' The command text is the procedure name, and it must match the server-side name
                ' exactly.
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_cashBookDetails")

                ' As in the other methods, this slot only receives the procedure's status code;
                ' the incoming return_value is not sent.
                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
               If p_asondate.HasValue Then
                        db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_asondate)
               Else
                        db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               ' Only Nothing becomes DBNull. An empty string is still a value and is sent as one.
               If Not p_resulttype Is Nothing Then
                        db.AddParameter(dbCommand, "@p_resultType", DbType.AnsiStringFixedLength, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_resulttype)
               Else
                        db.AddParameter(dbCommand, "@p_resultType", DbType.AnsiStringFixedLength, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If
                ' Declares @p_resultType as one fixed-length ANSI character. A string such as "AB"
                ' is longer than this declared size.
                dbCommand.Parameters("@p_resultType").Size = 1

               If p_isshowclearingorreport.HasValue Then
                        db.AddParameter(dbCommand, "@p_isShowClearingOrReport", DbType.Byte, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_isshowclearingorreport)
               Else
                        db.AddParameter(dbCommand, "@p_isShowClearingOrReport", DbType.Byte, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               If p_accountheadid.HasValue Then
                        db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountheadid)
               Else
                        db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               If p_currentfinyearid.HasValue Then
                        db.AddParameter(dbCommand, "@p_currentFinYearId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_currentfinyearid)
               Else
                        db.AddParameter(dbCommand, "@p_currentFinYearId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               If p_orgelementid.HasValue Then
                        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_orgelementid)
               Else
                        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

                ' [error] is InputOutput, so any text the caller already holds is sent in and may
                ' be replaced on return.
                db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
                ' The size gives the returned string room for up to 4000 characters. Without it,
                ' an output string parameter whose input value is Nothing or empty would have no
                ' declared length to receive text into.
                dbCommand.Parameters("@error").Size = 4000

               If debug.HasValue Then
                        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
               Else
                        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

                Try
                    dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                   Dim _result As DataSet
                    If transaction Is Nothing Then
                         _result = db.ExecuteDataSet(dbCommand)
                        Else
                         _result = db.ExecuteDataSet(dbCommand, transaction)
                        End If
                   ' Read only after ExecuteDataSet has finished. A boxed Int32 unboxes directly
                   ' to Nullable(Of Int32).
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                        return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                   End If
                   ' CStr turns the returned object into a String. When the procedure leaves
                   ' @error as NULL, the caller's original [error] text is kept unchanged.
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
                   End If
                    Return _result
                Catch ex As Exception
                    Throw ex
                Finally
                   ' Same ownership rule as the other methods: a connection tied to the caller's
                   ' transaction is left open.
                   If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                       dbCommand.Connection.Close()
                   End If
                End Try

        End Function

             ''' <summary>
             ''' Shortest overload. It runs pr_x_cashBookOpeningBalance with no transaction on the
             ''' default connection.
             ''' </summary>
             Public Shared Function pr_x_cashBookOpeningBalance( _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_asondate As Nullable(Of DateTime), _
              ByVal p_orgelementid As Nullable(Of Int32), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean) _
        ) As DataSet

             ' Forwards to the seven-argument overload. The ByRef return_value and [error] pass
             ' through, so their results reach this caller.
             Return Pr_x_cashBookOpeningBalance(Nothing,return_value ,p_asondate ,p_orgelementid ,[error] ,debug, Nothing)
             End Function

             ''' <summary>
             ''' Runs standalone against the named connection, falling back to the configured name
             ''' when it is Nothing or empty.
             ''' </summary>
             Public Shared Function pr_x_cashBookOpeningBalance( _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_asondate As Nullable(Of DateTime), _
              ByVal p_orgelementid As Nullable(Of Int32), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean), _
                    connectionStringName As String _
        ) As DataSet

             Return Pr_x_cashBookOpeningBalance(Nothing,return_value ,p_asondate ,p_orgelementid ,[error] ,debug, connectionStringName)
             End Function

       
        ''' <summary>
        ''' Runs within the caller's transaction on the default connection name.
        ''' </summary>
        Public Shared Function pr_x_cashBookOpeningBalance( _
                                transaction As DbTransaction, _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_asondate As Nullable(Of DateTime), _
              ByVal p_orgelementid As Nullable(Of Int32), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean) _
        ) As DataSet
                                 Return Pr_x_cashBookOpeningBalance(transaction,return_value ,p_asondate ,p_orgelementid ,[error] ,debug, Nothing)
        End Function

        ''' <summary>
        ''' Does the work for every pr_x_cashBookOpeningBalance overload. It sends the date and org
        ''' element id, with NULL for missing values, returns the procedure's result sets, and
        ''' copies the status and the [error] text back to the caller.
        ''' </summary>
        Public Shared Function pr_x_cashBookOpeningBalance( _
                                transaction As DbTransaction, _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_asondate As Nullable(Of DateTime), _
              ByVal p_orgelementid As Nullable(Of Int32), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean), _
                    connectionStringName As String _
        ) As DataSet
               
            
                Dim db As Database
                          If String.IsNullOrEmpty(connectionStringName) Then
                              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                          Else
                              db = DatabaseFactory.CreateDatabase(connectionStringName)
                          End If

                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_cashBookOpeningBalance")

                ' Status slot for the procedure's RETURN value; it is filled in only after
                ' execution.
                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
               If p_asondate.HasValue Then
                        db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_asondate)
               Else
                        db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               If p_orgelementid.HasValue Then
                        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_orgelementid)
               Else
                        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

                ' Sizing @error to 4000 follows the same rule as pr_x_cashBookDetails: in/out text
                ' needs a declared length to come back through the parameter.
                db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
                dbCommand.Parameters("@error").Size = 4000

               If debug.HasValue Then
                        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
               Else
                        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

                Try
                    dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                   Dim _result As DataSet
                    If transaction Is Nothing Then
                         _result = db.ExecuteDataSet(dbCommand)
                        Else
                         _result = db.ExecuteDataSet(dbCommand, transaction)
                        End If
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                        return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                   End If
                   ' A NULL @error leaves [error] untouched, so callers should not take an
                   ' unchanged value as a sign that the server cleared it.
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
                   End If
                    Return _result
                Catch ex As Exception
                    Throw ex
                Finally
                   ' Only a non-transactional run closes its connection here.
                   If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                       dbCommand.Connection.Close()
                   End If
                End Try

        End Function

             ''' <summary>
             ''' Shortest overload of pr_x_cashierScrollTransaction. It uses no transaction and the
             ''' default connection, and it passes all flags and the denomination text through
             ''' unchanged.
             ''' </summary>
             Public Shared Function pr_x_cashierScrollTransaction( _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_cashierid As Nullable(Of Int32), _
              ByVal p_dodelete As Nullable(Of Boolean), _
              ByVal p_transactionid As Nullable(Of Int32), _
              ByVal p_denominationxml As String, _
              ByVal p_totalamount As Nullable(Of [Decimal]), _
              ByVal p_doupdate As Nullable(Of Boolean), _
              ByVal isnestedcalling As Nullable(Of Boolean), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean) _
        ) As DataSet

             ' Forwards with Nothing for both the transaction and the connection name;
             ' return_value and [error] remain ByRef all the way down.
             Return Pr_x_cashierScrollTransaction(Nothing,return_value ,p_cashierid ,p_dodelete ,p_transactionid ,p_denominationxml ,p_totalamount ,p_doupdate ,isnestedcalling ,[error] ,debug, Nothing)
             End Function

             Public Shared Function pr_x_cashierScrollTransaction( _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_cashierid As Nullable(Of Int32), _
              ByVal p_dodelete As Nullable(Of Boolean), _
              ByVal p_transactionid As Nullable(Of Int32), _
              ByVal p_denominationxml As String, _
              ByVal p_totalamount As Nullable(Of [Decimal]), _
              ByVal p_doupdate As Nullable(Of Boolean), _
              ByVal isnestedcalling As Nullable(Of Boolean), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean), _
                    connectionStringName As String _
        ) As DataSet

             Return Pr_x_cashierScrollTransaction(Nothing,return_value ,p_cashierid ,p_dodelete ,p_transactionid ,p_denominationxml ,p_totalamount ,p_doupdate ,isnestedcalling ,[error] ,debug, connectionStringName)
             End Function

       
        ''' <summary>
        ''' Runs inside the caller's transaction using the default connection name.
        ''' </summary>
        Public Shared Function pr_x_cashierScrollTransaction( _
                                transaction As DbTransaction, _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_cashierid As Nullable(Of Int32), _
              ByVal p_dodelete As Nullable(Of Boolean), _
              ByVal p_transactionid As Nullable(Of Int32), _
              ByVal p_denominationxml As String, _
              ByVal p_totalamount As Nullable(Of [Decimal]), _
              ByVal p_doupdate As Nullable(Of Boolean), _
              ByVal isnestedcalling As Nullable(Of Boolean), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean) _
        ) As DataSet
                                 Return Pr_x_cashierScrollTransaction(transaction,return_value ,p_cashierid ,p_dodelete ,p_transactionid ,p_denominationxml ,p_totalamount ,p_doupdate ,isnestedcalling ,[error] ,debug, Nothing)
        End Function

        ''' <summary>
        ''' Does the work for every pr_x_cashierScrollTransaction overload. It sends the ids, the
        ''' three Boolean flags, the denomination text and the total, with NULL for anything
        ''' missing. It then returns the result sets and copies back the status and [error].
        ''' </summary>
        Public Shared Function pr_x_cashierScrollTransaction( _
                                transaction As DbTransaction, _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_cashierid As Nullable(Of Int32), _
              ByVal p_dodelete As Nullable(Of Boolean), _
              ByVal p_transactionid As Nullable(Of Int32), _
              ByVal p_denominationxml As String, _
              ByVal p_totalamount As Nullable(Of [Decimal]), _
              ByVal p_doupdate As Nullable(Of Boolean), _
              ByVal isnestedcalling As Nullable(Of Boolean), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean), _
                    connectionStringName As String _
        ) As DataSet
               
            
                Dim db As Database
                          If String.IsNullOrEmpty(connectionStringName) Then
                              db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                          Else
                              db = DatabaseFactory.CreateDatabase(connectionStringName)
                          End If

                ' The command targets the procedure of the same name; every parameter below is
                ' added to it by name.
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_cashierScrollTransaction")

                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
               If p_cashierid.HasValue Then
                        db.AddParameter(dbCommand, "@p_cashierId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_cashierid)
               Else
                        db.AddParameter(dbCommand, "@p_cashierId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               If p_dodelete.HasValue Then
                        db.AddParameter(dbCommand, "@p_doDelete", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_dodelete)
               Else
                        db.AddParameter(dbCommand, "@p_doDelete", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               If p_transactionid.HasValue Then
                        db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_transactionid)
               Else
                        db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               ' Only a Nothing string becomes DBNull; any other string, empty or not, is sent as
               ' given.
               If Not p_denominationxml Is Nothing Then
                        db.AddParameter(dbCommand, "@p_denominationXml", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_denominationxml)
               Else
                        db.AddParameter(dbCommand, "@p_denominationXml", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If
                ' Declares @p_denominationXml as up to 4000 ANSI characters, so a longer document
                ' exceeds the declared size of this parameter.
                dbCommand.Parameters("@p_denominationXml").Size = 4000

               ' p_totalamount is sent as Currency, so the Decimal is described to the provider as
               ' a money value.
               If p_totalamount.HasValue Then
                        db.AddParameter(dbCommand, "@p_totalAmount", DbType.Currency, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_totalamount)
               Else
                        db.AddParameter(dbCommand, "@p_totalAmount", DbType.Currency, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               If p_doupdate.HasValue Then
                        db.AddParameter(dbCommand, "@p_doUpdate", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_doupdate)
               Else
                        db.AddParameter(dbCommand, "@p_doUpdate", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

               ' @isNestedCalling is handled like the other flags: no value means NULL, otherwise
               ' True or False is sent.
               If isnestedcalling.HasValue Then
                        db.AddParameter(dbCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, isnestedcalling)
               Else
                        db.AddParameter(dbCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

                ' [error] is exchanged in both directions and sized to 4000 characters, matching
                ' the other methods' @error handling.
                db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
                dbCommand.Parameters("@error").Size = 4000

               If debug.HasValue Then
                        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
               Else
                        db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
               End If

                Try
                    dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                   Dim _result As DataSet
                    If transaction Is Nothing Then
                         _result = db.ExecuteDataSet(dbCommand)
                        Else
                         _result = db.ExecuteDataSet(dbCommand, transaction)
                        End If
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                        return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                   End If
                   ' The returned text replaces [error] only when it is not NULL.
                   If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                        [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
                   End If
                    Return _result
                Catch ex As Exception
                    Throw ex
                Finally
                   ' A transaction's connection is left open for its owner. Otherwise an open
                   ' connection is closed whether the call succeeded or threw.
                   If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                       dbCommand.Connection.Close()
                   End If
                End Try

        End Function

             ''' <summary>
             ''' Shortest overload of pr_x_chestCashierLedgerTransaction. It adds
             ''' p_out_newtransactionid as a third ByRef result next to return_value and [error],
             ''' and supplies no transaction and no connection name.
             ''' </summary>
             Public Shared Function pr_x_chestCashierLedgerTransaction( _
              ByRef return_value As Nullable(Of Int32), _
              ByVal p_accountheadid As Nullable(Of Int32), _
              ByVal p_accountid As Nullable(Of Int32), _
              ByVal p_modeoftransactioncode As Nullable(Of Int32), _
              ByVal p_remarks As String, _
              ByVal p_transactiondate As Nullable(Of DateTime), _
              ByVal p_transactionamount As Nullable(Of [Decimal]), _
              ByVal p_transactiontype As Nullable(Of Int32), _
              ByVal p_enteredby As Nullable(Of Int32), _
              ByVal p_orgelementid As Nullable(Of Int32), _
              ByVal p_cashierid As Nullable(Of Int32), _
              ByVal p_denominationxml As String, _
              ByRef p_out_newtransactionid As Nullable(Of Int32), _
              ByRef [error] As String, _
              ByVal debug As Nullable(Of Boolean) _
        ) As DataSet

             ' Forwards with Nothing for the transaction and the connection name. Because
             ' p_out_newtransactionid, return_value and [error] are ByRef, whatever the called
             ' overload assigns to them comes back to this caller.
             Return Pr_x_chestCashierLedgerTransaction(Nothing,return_value ,p_accountheadid ,p_accountid ,p_modeoftransactioncode ,p_remarks ,p_transactiondate ,p_transactionamount ,p_transactiontype ,p_enteredby ,p_orgelementid ,p_cashierid ,p_denominationxml ,p_out_newtransactionid ,[error] ,debug, Nothing)
             End Function

       
    End Class
