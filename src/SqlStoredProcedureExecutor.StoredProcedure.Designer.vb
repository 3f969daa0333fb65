Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " Class Member Declarations "

    Public Shared Function pr_sh_GetLedger(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_memberid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetLedger")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_memberid IsNot Nothing Then
            db.AddParameter(command, "@p_memberId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_memberid)
        Else
            db.AddParameter(command, "@p_memberId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout() = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(command)
            Else
                dataSetValue = db.ExecuteDataSet(command, transaction)
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            
            Return dataSetValue
        Catch e As Exception
            Throw e
        Finally
            If ((transaction Is Nothing) _
                        AndAlso ((Not (command.Connection) Is Nothing) _
                        AndAlso (command.Connection.State = ConnectionState.Open))) Then
                command.Connection.Close()
            End If
        End Try


    End Function

    Public Shared Function pr_sh_GetMember(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMember(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMember(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_sh_GetMember(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_sh_GetMember(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMember(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMember(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetMember")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout() = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(command)
            Else
                dataSetValue = db.ExecuteDataSet(command, transaction)
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            
            Return dataSetValue
        Catch e As Exception
            Throw e
        Finally
            If ((transaction Is Nothing) _
                        AndAlso ((Not (command.Connection) Is Nothing) _
                        AndAlso (command.Connection.State = ConnectionState.Open))) Then
                command.Connection.Close()
            End If
        End Try


    End Function

    Public Shared Function pr_sh_GetMemberDetailsReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_branch As System.Nullable(Of Integer), ByVal p_membershipdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMemberDetailsReport(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_branch, p_membershipdate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMemberDetailsReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_branch As System.Nullable(Of Integer), ByVal p_membershipdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_sh_GetMemberDetailsReport(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_branch, p_membershipdate, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_sh_GetMemberDetailsReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_branch As System.Nullable(Of Integer), ByVal p_membershipdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMemberDetailsReport(transaction, return_value, p_branch, p_membershipdate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMemberDetailsReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_branch As System.Nullable(Of Integer), ByVal p_membershipdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetMemberDetailsReport")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_branch IsNot Nothing Then
            db.AddParameter(command, "@p_branch", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branch)
        Else
            db.AddParameter(command, "@p_branch", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_membershipdate IsNot Nothing Then
            db.AddParameter(command, "@p_membershipDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_membershipdate)
        Else
            db.AddParameter(command, "@p_membershipDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout() = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(command)
            Else
                dataSetValue = db.ExecuteDataSet(command, transaction)
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            
            Return dataSetValue
        Catch e As Exception
            Throw e
        Finally
            If ((transaction Is Nothing) _
                        AndAlso ((Not (command.Connection) Is Nothing) _
                        AndAlso (command.Connection.State = ConnectionState.Open))) Then
                command.Connection.Close()
            End If
        End Try


    End Function

    Public Shared Function pr_sh_GetMemberDetailsReport1(ByRef return_value As System.Nullable(Of Integer), ByVal p_membershipdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMemberDetailsReport1(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_membershipdate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMemberDetailsReport1(ByRef return_value As System.Nullable(Of Integer), ByVal p_membershipdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_sh_GetMemberDetailsReport1(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_membershipdate, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_sh_GetMemberDetailsReport1(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_membershipdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMemberDetailsReport1(transaction, return_value, p_membershipdate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMemberDetailsReport1(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_membershipdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetMemberDetailsReport1")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_membershipdate IsNot Nothing Then
            db.AddParameter(command, "@p_membershipDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_membershipdate)
        Else
            db.AddParameter(command, "@p_membershipDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout() = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(command)
            Else
                dataSetValue = db.ExecuteDataSet(command, transaction)
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            
            Return dataSetValue
        Catch e As Exception
            Throw e
        Finally
            If ((transaction Is Nothing) _
                        AndAlso ((Not (command.Connection) Is Nothing) _
                        AndAlso (command.Connection.State = ConnectionState.Open))) Then
                command.Connection.Close()
            End If
        End Try


    End Function

    Public Shared Function pr_sh_GetMemberNo(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMemberNo(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMemberNo(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_sh_GetMemberNo(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_sh_GetMemberNo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMemberNo(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMemberNo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetMemberNo")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout() = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(command)
            Else
                dataSetValue = db.ExecuteDataSet(command, transaction)
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            
            Return dataSetValue
        Catch e As Exception
            Throw e
        Finally
            If ((transaction Is Nothing) _
                        AndAlso ((Not (command.Connection) Is Nothing) _
                        AndAlso (command.Connection.State = ConnectionState.Open))) Then
                command.Connection.Close()
            End If
        End Try


    End Function

    Public Shared Function pr_sh_GetMemberNoForNomineeJoint(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMemberNoForNomineeJoint(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMemberNoForNomineeJoint(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_sh_GetMemberNoForNomineeJoint(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_sh_GetMemberNoForNomineeJoint(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetMemberNoForNomineeJoint(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetMemberNoForNomineeJoint(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_sh_GetMemberNoForNomineeJoint")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout() = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As System.Data.DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(command)
            Else
                dataSetValue = db.ExecuteDataSet(command, transaction)
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            
            If Not Microsoft.VisualBasic.IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            
            Return dataSetValue
        Catch e As Exception
            Throw e
        Finally
            If ((transaction Is Nothing) _
                        AndAlso ((Not (command.Connection) Is Nothing) _
                        AndAlso (command.Connection.State = ConnectionState.Open))) Then
                command.Connection.Close()
            End If
        End Try


    End Function

    Public Shared Function pr_sh_GetNomineeDetailsReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_memberno As System.Nullable(Of Integer), ByVal p_memberno1 As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetNomineeDetailsReport(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_memberno, p_memberno1, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetNomineeDetailsReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_memberno As System.Nullable(Of Integer), ByVal p_memberno1 As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_sh_GetNomineeDetailsReport(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_memberno, p_memberno1, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_sh_GetNomineeDetailsReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_memberno As System.Nullable(Of Integer), ByVal p_memberno1 As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_sh_GetNomineeDetailsReport(transaction, return_value, p_memberno, p_memberno1, [error], debug, Nothing)
    End Function


#End Region
End Class
