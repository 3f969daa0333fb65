' Runs the Pr_x_IsChequeInStopPayment stored procedure for one account and cheque number and
' returns its result sets as a DataSet. The procedure's return code and a stop-payment flag come
' back through ByRef arguments. The three shorter overloads pass Nothing for the transaction, the
' connection string name, or both, and delegate to the last overload. That overload picks the
' database, builds the parameters, executes, copies the outputs back and closes any connection it
' owns.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor
    Public Shared Function Pr_x_IsChequeInStopPayment(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef p_ischequeinstoppayment As Nullable(Of Boolean) ) As DataSet
        Return Pr_x_IsChequeInStopPayment(Nothing, return_value, p_accountid, p_chequenumber, p_ischequeinstoppayment, Nothing)
    End Function

    Public Shared Function Pr_x_IsChequeInStopPayment(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef p_ischequeinstoppayment As Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet
        Return Pr_x_IsChequeInStopPayment(Nothing, return_value, p_accountid, p_chequenumber, p_ischequeinstoppayment, connectionStringName)
    End Function

    Public Shared Function Pr_x_IsChequeInStopPayment(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef p_ischequeinstoppayment As Nullable(Of Boolean) ) As DataSet
           Return Pr_x_IsChequeInStopPayment(transaction, return_value, p_accountid, p_chequenumber, p_ischequeinstoppayment, Nothing)
    End Function

    Public Shared Function Pr_x_IsChequeInStopPayment(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef p_ischequeinstoppayment As Nullable(Of Boolean) , ByVal connectionStringName As String) As DataSet
        Dim db As Database

        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so the
        ' overloads that pass Nothing use the configured default database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.[GetStoredProcCommand]("Pr_x_IsChequeInStopPayment")
        ' With direction ReturnValue, the return_value passed in is not sent to the procedure;
        ' this slot only receives the integer status after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An unset nullable input is sent as DBNull, so the procedure receives SQL NULL and not a
        ' parameter with no value.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_chequenumber.HasValue Then
            db.AddParameter(dbCommand, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequenumber)
        Else
            db.AddParameter(dbCommand, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput sends the caller's current flag in and lets the procedure overwrite it; the
        ' new value is copied back after execution.
        db.AddParameter(dbCommand, "@p_IsChequeInStopPayment", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_ischequeinstoppayment)
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

                 Dim ds As DataSet

                 If transaction Is Nothing Then
                    ds = db.ExecuteDataSet(dbCommand)
                 Else
                    ds = db.ExecuteDataSet(dbCommand, transaction)
                 End If
                     ' Outputs are read only after ExecuteDataSet has filled the DataSet and
                     ' consumed the results. A DBNull output leaves the caller's variable
                     ' untouched: passing p_ischequeinstoppayment = False and getting NULL back
                     ' still leaves False.
                     If (Not Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                            return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                     End If
                     If (Not Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@p_IsChequeInStopPayment"))) Then
                            p_ischequeinstoppayment = CType(db.GetParameterValue(dbCommand, "@p_IsChequeInStopPayment"), Nullable(Of Boolean))
                     End If

                       Return ds

        Catch ex As Exception
             Throw ex
        Finally
            ' With a caller-supplied transaction the connection belongs to that transaction and
            ' stays open. Otherwise any attached connection that is still open is closed, after
            ' both a normal return and an exception.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

End Class
