Imports System
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer

Public Class psd_SSInsuranceConfigDalc

#Region "Insert Methods"
    ''' <summary>
    ''' Insert records into the database. Returns an 'System.Int32' used an INTEGER  primary key values, created by the data source.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    Public Shared Sub Insert(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig)
        Dim SSInsuranceConfigId As Integer = Nothing

        Insert(psd_ssinsuranceconfig, Nothing, String.Empty, SSInsuranceConfigId)
    End Sub

    ''' <summary>
    ''' Insert records into the database. Returns an 'System.Int32' used an INTEGER  primary key values, created by the data source.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    Public Shared Sub Insert(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal connectionStringName As String)
        Dim SSInsuranceConfigId As Integer = Nothing

        Insert(psd_ssinsuranceconfig, Nothing, connectionStringName, SSInsuranceConfigId)
    End Sub

    ''' <summary>
    ''' Insert records into the database. Returns an 'System.Int32' used an INTEGER  primary key values, created by the data source.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="SSInsuranceConfigId">Returns an 'System.Int32' used an INTEGER  primary key values, created by the data source.</param>
    Public Shared Sub Insert(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByRef SSInsuranceConfigId As Int32)
        Insert(psd_ssinsuranceconfig, Nothing, String.Empty, SSInsuranceConfigId)
    End Sub

    ''' <summary>
    ''' Insert records into the database. Returns an 'System.Int32' used an INTEGER  primary key values, created by the data source.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    ''' <param name="SSInsuranceConfigId">Returns an 'System.Int32' used an INTEGER  primary key values, created by the data source.</param>
    Public Shared Sub Insert(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal connectionStringName As String, ByRef SSInsuranceConfigId As Int32)
        Insert(psd_ssinsuranceconfig, Nothing, connectionStringName, SSInsuranceConfigId)
    End Sub

    ''' <summary>
    ''' Insert records into the database. Returns an 'System.Int32' used an INTEGER  primary key values, created by the data source.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="SSInsuranceConfigId">Returns an 'System.Int32' used an INTEGER  primary key values, created by the data source.</param>
    Public Shared Sub Insert(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal transaction As DbTransaction, ByRef SSInsuranceConfigId As Int32)
        Insert(psd_ssinsuranceconfig, transaction, String.Empty, SSInsuranceConfigId)
    End Sub

    ''' <summary>
    ''' Insert records into the database. Returns an 'System.Int32' used an INTEGER  primary key values, created by the data source.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    Public Shared Sub Insert(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim SSInsuranceConfigId As Integer = Nothing

        Insert(psd_ssinsuranceconfig, transaction, connectionStringName, SSInsuranceConfigId)
    End Sub
    ''' <summary>
    ''' Insert records into the database.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="transaction">A valid transaction object</param>
    Public Shared Sub Insert(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal transaction As DbTransaction)
        Dim SSInsuranceConfigId As Integer = Nothing

        Insert(psd_ssinsuranceconfig, transaction, String.Empty, SSInsuranceConfigId)

    End Sub

    ''' <summary>
    ''' Insert records into the database.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    ''' <param name="SSInsuranceConfigId">Returns an Int32 used an INTEGER  primary key values, created by the data source.</param>
    Public Shared Sub Insert(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SSInsuranceConfigId As Int32)
        '* Create a Database object.
        Dim db As Database = Nothing

        '* If connectionStringName is empty or null then get the default database 
        '* from the application configuration settings file. (Web.config/App.config)
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        '* Create the database command
        Dim cmd As DbCommand = Nothing
        Dim fieldValue As Object

        Dim sql As New StringBuilder

        sql.Append("insert into psd_SSInsuranceConfig(")
        sql.Append("[SheetNo], [HeadId], [HeadName], [FieldName], [ControlName], [RowNo], [ColNo], [ColSeq], [IsBold], [IsFormulaField], [Enabled], [ReadOnly], [Caption]")
        sql.Append(") values( ")

        sql.AppendFormat("{0}", db.BuildParameterName("SheetNo"))
        sql.AppendFormat(",{0}", db.BuildParameterName("HeadId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("HeadName"))
        sql.AppendFormat(",{0}", db.BuildParameterName("FieldName"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ControlName"))
        sql.AppendFormat(",{0}", db.BuildParameterName("RowNo"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ColNo"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ColSeq"))
        sql.AppendFormat(",{0}", db.BuildParameterName("IsBold"))
        sql.AppendFormat(",{0}", db.BuildParameterName("IsFormulaField"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Enabled"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ReadOnly"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Caption"))
        sql.Append(")")

        sql.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sql.ToString())

        If psd_ssinsuranceconfig.SheetNo IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.SheetNo
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("SheetNo"), DbType.Int32, fieldValue)
        If psd_ssinsuranceconfig.HeadId IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.HeadId
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("HeadId"), DbType.Int32, fieldValue)
        If psd_ssinsuranceconfig.HeadName IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.HeadName
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("HeadName"), DbType.String, fieldValue)
        If psd_ssinsuranceconfig.FieldName IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.FieldName
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("FieldName"), DbType.String, fieldValue)
        If psd_ssinsuranceconfig.ControlName IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.ControlName
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ControlName"), DbType.String, fieldValue)
        If psd_ssinsuranceconfig.RowNo IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.RowNo
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("RowNo"), DbType.Int32, fieldValue)
        If psd_ssinsuranceconfig.ColNo IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.ColNo
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ColNo"), DbType.Int32, fieldValue)
        If psd_ssinsuranceconfig.ColSeq IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.ColSeq
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ColSeq"), DbType.Int32, fieldValue)
        If psd_ssinsuranceconfig.IsBold IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.IsBold
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IsBold"), DbType.Int32, fieldValue)
        If psd_ssinsuranceconfig.IsFormulaField IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.IsFormulaField
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IsFormulaField"), DbType.Int32, fieldValue)
        If psd_ssinsuranceconfig.Enabled IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.Enabled
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Enabled"), DbType.Int32, fieldValue)
        If psd_ssinsuranceconfig.ReadOnly IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.ReadOnly
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ReadOnly"), DbType.Int32, fieldValue)
        If psd_ssinsuranceconfig.Caption IsNot Nothing Then
            fieldValue = psd_ssinsuranceconfig.Caption
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Caption"), DbType.String, fieldValue)
        Try
            '* If transaction is null then call ExecuteScalar
            '* with the command object else use the overloaded
            '* version with the transaction object as parameter.
            If transaction Is Nothing Then
                SSInsuranceConfigId = CInt(db.ExecuteScalar(cmd))
            Else
                SSInsuranceConfigId = CInt(db.ExecuteScalar(cmd, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            '* If user has not provided any transaction object then
            '* close the connection, otherwise transaction is being
            '* used by the user so let the user decide on closing
            '* the connection object.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods"
    ''' <summary>
    ''' Updates a record in the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Update(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig) As Int32
        Dim affectedRecords As Integer = Update(psd_ssinsuranceconfig, Nothing, Nothing, String.Empty)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Updates a record in the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Update(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal transaction As DbTransaction) As Int32
        Dim affectedRecords As Integer = Update(psd_ssinsuranceconfig, Nothing, transaction, String.Empty)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Updates a record in the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Update(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim affectedRecords As Integer = Update(psd_ssinsuranceconfig, Nothing, transaction, connectionStringName)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Updates a record in the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="criteria">Sql expression to be evaluated against the given criteria</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Update(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal criteria As String) As Int32
        Dim affectedRecords As Integer = Update(psd_ssinsuranceconfig, criteria, Nothing, String.Empty)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Updates a record in the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="criteria">Sql expression to be evaluated against the given criteria</param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Update(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Dim affectedRecords As Integer = Update(psd_ssinsuranceconfig, criteria, Nothing, connectionStringName)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Updates a record in the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="criteria">Sql expression to be evaluated against the given criteria</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Update(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Dim affectedRecords As Integer = Update(psd_ssinsuranceconfig, criteria, transaction, String.Empty)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Updates a record in the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig"></param>
    ''' <param name="criteria">Sql expression to be evaluated against the given criteria</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Update(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        '* Create a Database object.
        Dim db As Database = Nothing

        '* if connectionStringName is empty or null then get the default database from the application configuration settings file. (Web.config/App.config)
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        '* Create the database command
        Dim cmd As DbCommand = Nothing


        '* Create dynamic SQL
        Dim sql As New StringBuilder()
        If psd_ssinsuranceconfig.SheetNo IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("SheetNo = {0}", db.BuildParameterName("SheetNo"))
        End If
        If psd_ssinsuranceconfig.HeadId IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("HeadId = {0}", db.BuildParameterName("HeadId"))
        End If
        If psd_ssinsuranceconfig.HeadName IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("HeadName = {0}", db.BuildParameterName("HeadName"))
        End If
        If psd_ssinsuranceconfig.FieldName IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("FieldName = {0}", db.BuildParameterName("FieldName"))
        End If
        If psd_ssinsuranceconfig.ControlName IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ControlName = {0}", db.BuildParameterName("ControlName"))
        End If
        If psd_ssinsuranceconfig.RowNo IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("RowNo = {0}", db.BuildParameterName("RowNo"))
        End If
        If psd_ssinsuranceconfig.ColNo IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ColNo = {0}", db.BuildParameterName("ColNo"))
        End If
        If psd_ssinsuranceconfig.ColSeq IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ColSeq = {0}", db.BuildParameterName("ColSeq"))
        End If
        If psd_ssinsuranceconfig.IsBold IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("IsBold = {0}", db.BuildParameterName("IsBold"))
        End If
        If psd_ssinsuranceconfig.IsFormulaField IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("IsFormulaField = {0}", db.BuildParameterName("IsFormulaField"))
        End If
        If psd_ssinsuranceconfig.Enabled IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Enabled = {0}", db.BuildParameterName("Enabled"))
        End If
        If psd_ssinsuranceconfig.ReadOnly IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ReadOnly = {0}", db.BuildParameterName("ReadOnly"))
        End If
        If psd_ssinsuranceconfig.Caption IsNot Nothing Then
            '* Build the SET clause
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
        End If

        If sql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  SSInsuranceConfigId = {0}", db.BuildParameterName("SSInsuranceConfigId"))
        Else
            '* Append the user defined criteria.
            sql.AppendFormat(" where {0}", criteria)
        End If


        sql.Insert(0, "update psd_SSInsuranceConfig set ")

        cmd = db.GetSqlStringCommand(sql.ToString())

        If psd_ssinsuranceconfig.SheetNo IsNot Nothing Then
            If psd_ssinsuranceconfig.SheetNo = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("SheetNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("SheetNo"), DbType.Int32, psd_ssinsuranceconfig.SheetNo)
            End If

        End If
        If psd_ssinsuranceconfig.HeadId IsNot Nothing Then
            If psd_ssinsuranceconfig.HeadId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("HeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("HeadId"), DbType.Int32, psd_ssinsuranceconfig.HeadId)
            End If

        End If
        If psd_ssinsuranceconfig.HeadName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("HeadName"), DbType.String, psd_ssinsuranceconfig.HeadName)
        End If
        If psd_ssinsuranceconfig.FieldName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("FieldName"), DbType.String, psd_ssinsuranceconfig.FieldName)
        End If
        If psd_ssinsuranceconfig.ControlName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ControlName"), DbType.String, psd_ssinsuranceconfig.ControlName)
        End If
        If psd_ssinsuranceconfig.RowNo IsNot Nothing Then
            If psd_ssinsuranceconfig.RowNo = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("RowNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("RowNo"), DbType.Int32, psd_ssinsuranceconfig.RowNo)
            End If

        End If
        If psd_ssinsuranceconfig.ColNo IsNot Nothing Then
            If psd_ssinsuranceconfig.ColNo = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ColNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ColNo"), DbType.Int32, psd_ssinsuranceconfig.ColNo)
            End If

        End If
        If psd_ssinsuranceconfig.ColSeq IsNot Nothing Then
            If psd_ssinsuranceconfig.ColSeq = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ColSeq"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ColSeq"), DbType.Int32, psd_ssinsuranceconfig.ColSeq)
            End If

        End If
        If psd_ssinsuranceconfig.IsBold IsNot Nothing Then
            If psd_ssinsuranceconfig.IsBold = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsBold"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("IsBold"), DbType.Int32, psd_ssinsuranceconfig.IsBold)
            End If

        End If
        If psd_ssinsuranceconfig.IsFormulaField IsNot Nothing Then
            If psd_ssinsuranceconfig.IsFormulaField = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsFormulaField"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("IsFormulaField"), DbType.Int32, psd_ssinsuranceconfig.IsFormulaField)
            End If

        End If
        If psd_ssinsuranceconfig.Enabled IsNot Nothing Then
            If psd_ssinsuranceconfig.Enabled = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Enabled"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Enabled"), DbType.Int32, psd_ssinsuranceconfig.Enabled)
            End If

        End If
        If psd_ssinsuranceconfig.ReadOnly IsNot Nothing Then
            If psd_ssinsuranceconfig.ReadOnly = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ReadOnly"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ReadOnly"), DbType.Int32, psd_ssinsuranceconfig.ReadOnly)
            End If

        End If
        If psd_ssinsuranceconfig.Caption IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Caption"), DbType.String, psd_ssinsuranceconfig.Caption)
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("SSInsuranceConfigId"), DbType.Int32, psd_ssinsuranceconfig.SSInsuranceConfigId)
        End If

        Try
            '* If transaction is null then call ExecuteNonQuery
            '* with the command object else use the overloaded
            '* version with the tran object as parameter.
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            '* If user has not provided any transaction object then
            '* close the connection, otherwise transaction is being
            '* used by the user so let the user decide on closing
            '* the connection object.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing Then
                If cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"
    ''' <summary>
    ''' Deletes a record from the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig">The psd_SSInsuranceConfig object to be deleted.</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Delete(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig) As Int32
        Dim affectedRecords As Integer = Delete(psd_ssinsuranceconfig, Nothing, Nothing, String.Empty)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Deletes a record from the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig">The psd_SSInsuranceConfig object to be deleted.</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Delete(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal transaction As DbTransaction) As Int32
        Dim affectedRecords As Integer = Delete(psd_ssinsuranceconfig, Nothing, transaction, String.Empty)
        Return affectedRecords
    End Function


    ''' <summary>
    ''' Deletes a record from the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig">The psd_SSInsuranceConfig object to be deleted.</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Delete(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim affectedRecords As Integer = Delete(psd_ssinsuranceconfig, Nothing, transaction, connectionStringName)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Deletes a record from the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="criteria">Sql expression to be evaluated against the given criteria</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Delete(ByVal criteria As String) As Int32
        Dim affectedRecords As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Deletes a record from the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="criteria">Sql expression to be evaluated against the given criteria</param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Dim affectedRecords As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return affectedRecords
    End Function

    ''' <summary>
    ''' Deletes a record from the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="criteria">Sql expression to be evaluated against the given criteria</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Dim affectedRecords As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return affectedRecords
    End Function
    ''' <summary>
    ''' Deletes a record from the psd_SSInsuranceConfig table.
    ''' </summary>
    ''' <param name="psd_ssinsuranceconfig">The psd_SSInsuranceConfig object to removed.</param>
    ''' <param name="criteria">Sql expression to be evaluated against the given criteria</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">Name of the connection string to be retrieved from the config file</param>
    ''' <returns>Returns the number of affected records.</returns>
    Public Shared Function Delete(ByVal psd_ssinsuranceconfig As psd_SSInsuranceConfig, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        '* Create a Database object.
        Dim db As Database = Nothing

        ' if connectionStringName is empty or null then get the default database 
        '  from the application configuration settings file. (Web.config/App.config)
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        '* Create the database command
        Dim cmd As DbCommand = Nothing

        '* Create dynamic SQL
        Dim sql As New StringBuilder()

        sql.AppendFormat("delete from psd_SSInsuranceConfig")
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where SSInsuranceConfigId =  {0}", db.BuildParameterName("SSInsuranceConfigId"))

        Else
            sql.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sql.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("SSInsuranceConfigId"), DbType.Int32, psd_ssinsuranceconfig.SSInsuranceConfigId)
        End If

        Try
            '* If transaction is null then call ExecuteNonQuery
            '* with the command object else use the overloaded
            '* version with the tran object as parameter.
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            '* If user has not provided any transaction object then
            '* close the connection, otherwise transaction is being
            '* used by the user so let the user decide on closing
            '* the connection object.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing Then
                If cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Select Methods"

    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of psd_SSInsuranceConfig)


        Dim sql As String = "select * from psd_SSInsuranceConfig"

        '* Append the user defined criteria.
        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql + " where " + criteria
        End If
        Dim db As Database

        '* If connectionStringName is empty or null then get the default database
        '* from the application configuration settings file. (Web.config/App.config)
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As System.Data.IDataReader = Nothing
        Try

            dataReader = db.ExecuteReader(CommandType.Text, sql)

            '* Build the collection containing business objects.
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            '* Make sure the dataReader has been successfully processed.
            '* Since we are returning a custom collection object, it would not
            '* be possible to close the connection when exiting this method, since
            '* all records would not be fetched as yet. Prior to returning this
            '* method should call the Close() method on the dataReader object.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function


    Public Shared Function Retrieve() As List(Of psd_SSInsuranceConfig)
        Dim psd_ssinsuranceconfigList As List(Of psd_SSInsuranceConfig) = Retrieve(String.Empty, String.Empty)
        Return psd_ssinsuranceconfigList

    End Function


    Public Shared Function Retrieve(ByVal criteria As String) As List(Of psd_SSInsuranceConfig)
        Dim psd_ssinsuranceconfigList As List(Of psd_SSInsuranceConfig) = Retrieve(criteria, String.Empty)
        Return psd_ssinsuranceconfigList
    End Function


    Public Shared Function RetrieveByKey(ByVal ssinsuranceconfigid As Integer, ByVal connectionStringName As String) As psd_SSInsuranceConfig
        Dim psd_ssinsuranceconfigList As List(Of psd_SSInsuranceConfig) = Retrieve(String.Format("SSInsuranceConfigId = {0}", ssinsuranceconfigid), connectionStringName)
        If psd_ssinsuranceconfigList.Count = 0 Then
            Return Nothing
        End If

        Return psd_ssinsuranceconfigList(0)

    End Function


    Public Shared Function RetrieveByKey(ByVal ssinsuranceconfigid As Integer) As psd_SSInsuranceConfig
        Dim psd_ssinsuranceconfig As psd_SSInsuranceConfig = RetrieveByKey(ssinsuranceconfigid, String.Empty)
        Return psd_ssinsuranceconfig

    End Function

#End Region


#Region "BuildList Helper Method"

    ''' <summary>
    ''' Builds a custom generic list of psd_SSInsuranceConfig objects.
    ''' </summary>
    ''' <returns>Returns a list containing psd_SSInsuranceConfig objects.</returns>
    ''' <param name="dataReader">The IDataReader object</param>
    Private Shared Function BuildList(ByVal dataReader As System.Data.IDataReader) As List(Of psd_SSInsuranceConfig)

        Dim psd_ssinsuranceconfigList As New List(Of psd_SSInsuranceConfig)

        While dataReader.Read()
            '* Fill all the object properties with the data from the database 
            Dim psd_ssinsuranceconfig As New psd_SSInsuranceConfig()


            If Not IsDBNull(dataReader("SSInsuranceConfigId")) Then
                psd_ssinsuranceconfig.SSInsuranceConfigId = CInt(dataReader("SSInsuranceConfigId"))
            End If

            If Not IsDBNull(dataReader("SheetNo")) Then
                psd_ssinsuranceconfig.SheetNo = CInt(dataReader("SheetNo"))
            End If

            If Not IsDBNull(dataReader("HeadId")) Then
                psd_ssinsuranceconfig.HeadId = CInt(dataReader("HeadId"))
            End If

            If Not IsDBNull(dataReader("HeadName")) Then
                psd_ssinsuranceconfig.HeadName = CStr(dataReader("HeadName"))
            End If

            If Not IsDBNull(dataReader("FieldName")) Then
                psd_ssinsuranceconfig.FieldName = CStr(dataReader("FieldName"))
            End If

            If Not IsDBNull(dataReader("ControlName")) Then
                psd_ssinsuranceconfig.ControlName = CStr(dataReader("ControlName"))
            End If

            If Not IsDBNull(dataReader("RowNo")) Then
                psd_ssinsuranceconfig.RowNo = CInt(dataReader("RowNo"))
            End If

            If Not IsDBNull(dataReader("ColNo")) Then
                psd_ssinsuranceconfig.ColNo = CInt(dataReader("ColNo"))
            End If

            If Not IsDBNull(dataReader("ColSeq")) Then
                psd_ssinsuranceconfig.ColSeq = CInt(dataReader("ColSeq"))
            End If

            If Not IsDBNull(dataReader("IsBold")) Then
                psd_ssinsuranceconfig.IsBold = CInt(dataReader("IsBold"))
            End If

            If Not IsDBNull(dataReader("IsFormulaField")) Then
                psd_ssinsuranceconfig.IsFormulaField = CInt(dataReader("IsFormulaField"))
            End If

            If Not IsDBNull(dataReader("Enabled")) Then
                psd_ssinsuranceconfig.Enabled = CInt(dataReader("Enabled"))
            End If

            If Not IsDBNull(dataReader("ReadOnly")) Then
                psd_ssinsuranceconfig.ReadOnly = CInt(dataReader("ReadOnly"))
            End If

            If Not IsDBNull(dataReader("Caption")) Then
                psd_ssinsuranceconfig.Caption = CStr(dataReader("Caption"))
            End If

            psd_ssinsuranceconfigList.Add(psd_ssinsuranceconfig)
        End While
        Return psd_ssinsuranceconfigList

    End Function


#End Region

    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of psd_SSInsuranceConfig)
        If (dt.Rows.Count = 0) Then Return Nothing

        Dim drow As DataRow
        Dim psd_ssinsuranceconfigList As New List(Of psd_SSInsuranceConfig)
        Dim psd_ssinsuranceconfig As New psd_SSInsuranceConfig()
        Dim props As System.Reflection.PropertyInfo() = psd_ssinsuranceconfig.GetType.GetProperties
        Dim i As Integer = 0

        While i < dt.Rows.Count
            drow = dt.Rows(i)
            psd_ssinsuranceconfig = New psd_SSInsuranceConfig()
            For Each propertyInfo As PropertyInfo In props
                If drow(propertyInfo.Name) Is DBNull.Value Then
                    '* Handle Nullable Type Properties
                    propertyInfo.SetValue(psd_ssinsuranceconfig, Nothing, Nothing)
                Else
                    propertyInfo.SetValue(psd_ssinsuranceconfig, drow(propertyInfo.Name), Nothing)
                End If
            Next
            psd_ssinsuranceconfigList.Add(psd_ssinsuranceconfig)
            i += 1
        End While
        psd_ssinsuranceconfig = Nothing
        props = Nothing
        Return psd_ssinsuranceconfigList

    End Function


    Public Shared Function ToDataTable(ByVal psd_ssinsuranceconfigList As List(Of psd_SSInsuranceConfig)) As DataTable
        If (psd_ssinsuranceconfigList.Count = 0) Then Return Nothing

        Dim dr As DataRow
        Dim propertyInfo As System.Reflection.PropertyInfo() = psd_ssinsuranceconfigList(0).GetType.GetProperties
        Dim dt As DataTable = New DataTable()
        Dim i As Integer = 0
        While i < propertyInfo.Length
            If propertyInfo(i).PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(propertyInfo(i).Name, Type.GetType((propertyInfo(i).PropertyType.ToString().Substring(propertyInfo(i).PropertyType.ToString().IndexOf("["))).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(propertyInfo(i).Name, propertyInfo(i).PropertyType))
            End If
            i += 1
        End While

        i = 0
        While i < psd_ssinsuranceconfigList.Count
            Dim psd_ssinsuranceconfig As psd_SSInsuranceConfig = CType(psd_ssinsuranceconfigList(i), psd_SSInsuranceConfig)
            dr = dt.NewRow()

            Dim j As Integer = 0
            While j < propertyInfo.Length

                If propertyInfo(j).GetValue(psd_ssinsuranceconfig, Nothing) Is Nothing Then
                    '* Handle Nullable Type Properties
                    dr(propertyInfo(j).Name) = DBNull.Value
                Else
                    dr(propertyInfo(j).Name) = propertyInfo(j).GetValue(psd_ssinsuranceconfig, Nothing)
                End If
                j += 1
            End While
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        propertyInfo = Nothing
        Return dt

    End Function

End Class

End Namespace
