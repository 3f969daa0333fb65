' Runs the Pr_x_GetPostInfoForYearEnd stored procedure for one financial year and returns its
' result sets as a DataSet. Three yes/no status flags, the return code and an error text come back
' through ByRef arguments. The caller gives a transaction or Nothing, and a connection string name
' or Nothing for the configured default. The steps match the other executors: pick the database,
' add parameters, execute, copy outputs back and close a connection it owns.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor
    Public Shared Function Pr_x_GetPostInfoForYearEnd(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByRef p_out_isglcarriedforward As Nullable(Of Boolean), ByRef p_out_ispfsummationposted As Nullable(Of Boolean), ByRef p_out_isnewfinancialyear As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet
        Dim db As Database

        ' A Nothing or empty name selects ConfigManager.ConnectionStringName as the database to
        ' use.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.[GetStoredProcCommand]("Pr_x_GetPostInfoForYearEnd")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_financialyearid.HasValue Then
            db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The three flags are InputOutput, so the caller's current values are sent in as well as
        ' received back.
        db.AddParameter(dbCommand, "@p_Out_isGLCarriedForward", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_isglcarriedforward)
        db.AddParameter(dbCommand, "@p_Out_isPFSummationPosted", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_ispfsummationposted)
        db.AddParameter(dbCommand, "@p_Out_isNewFinancialYear", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_isnewfinancialyear)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size 4000 sets how much error text the parameter can carry back from the procedure.
        dbCommand.Parameters("@error").Size = 4000
        ' @Debug is sent as NULL when the caller passes Nothing, and as the given value otherwise.
        If debug.HasValue Then
             db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
             db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

                 Dim ds As DataSet

                 If transaction Is Nothing Then
                    ds = db.ExecuteDataSet(dbCommand)
                 Else
                    ds = db.ExecuteDataSet(dbCommand, transaction)
                 End If
                     ' Each output is copied back only when it is not DBNull. For example, if
                     ' @p_Out_isNewFinancialYear comes back NULL, p_out_isnewfinancialyear keeps
                     ' the value the caller passed in, which may itself be Nothing.
                     If (Not Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                            return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                     End If
                     If (Not Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_isGLCarriedForward"))) Then
                            p_out_isglcarriedforward = CType(db.GetParameterValue(dbCommand, "@p_Out_isGLCarriedForward"), Nullable(Of Boolean))
                     End If
                     If (Not Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_isPFSummationPosted"))) Then
                            p_out_ispfsummationposted = CType(db.GetParameterValue(dbCommand, "@p_Out_isPFSummationPosted"), Nullable(Of Boolean))
                     End If
                     If (Not Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_isNewFinancialYear"))) Then
                            p_out_isnewfinancialyear = CType(db.GetParameterValue(dbCommand, "@p_Out_isNewFinancialYear"), Nullable(Of Boolean))
                     End If
                     ' The error text is read the same way, so a NULL @error leaves the caller's
                     ' [error] unchanged.
                     If (Not Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

                       Return ds

        Catch ex As Exception
             Throw ex
        Finally
            ' A connection tied to a caller's transaction is left open. Otherwise an attached
            ' connection that is still open is closed, whether the call returned or threw.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

End Class
