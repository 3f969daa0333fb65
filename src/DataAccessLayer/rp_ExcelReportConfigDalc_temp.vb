#Region "Namespace"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>
''' This class is responsible for Database Operations like DML as well as Select on table/view:rp_ExcelReportConfig.
''' </summary>
Public Class rp_ExcelReportConfigDalc_temp
#Region "SaveUpdate"

#Region "Insert Methods"

	'Access Specifier: Public 
	'Return Type: Void 
	'Method Description: insert rp_ExcelReportConfig
	''' <summary>
	''' Interacts with database to insert record .
	''' </summary>
	''' <param name="rp_excelreportconfig">This parameter is being used to insert record.</param>
	Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig_temp)
		Insert(rp_excelreportconfig, Nothing, String.Empty)
	End Sub


    'Access Specfier: Public
    'Return Type: Void
    ' Method Description: insert rp_ExcelReportConfig

    ''' <summary>
    ''' Interacts with database to insert record.
    ''' </summary>
    ''' <param name="rp_excelreportconfig">This parameter is being used to insert record.</param>
    ''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
    Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig_temp, connectionStringName As String)
		Insert(rp_excelreportconfig, Nothing, connectionStringName)
	End Sub
    'Access Specifier:Public
	'Return Type: Void
	'Method Description: insert rp_Excelreportconfig

	''' <summary>
	''' Interacts with database to insert record.
	''' </summary>
	''' <param name="rp_excelreportconfig">This parameter is being used to insert record.</param>
	''' <param name="transaction">This parameter takes transaction argument.</param>
	Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig_temp, transaction As System.Data.Common.DbTransaction)
		Insert(rp_excelreportconfig, transaction, String.Empty)
	End Sub
    ' Access Specifier: Public
    ' Return Type: Void
    ' Method Description: insert rp_ExcelReportConfig
    ''' <summary>
    ''' Interacts with database to insert record.
    ''' </summary>
    ''' <param name="rp_excelreportconfig">This parameter is being used to insert record.</param>
    ''' <param name="transaction">This parameter takes transaction argument.</param>
    ''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
    Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig_temp, transaction As System.Data.Common.DbTransaction, connectionStringName As String)

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            ' For getting connection string from Web/App.config.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' For getting connectionstring from configuration file.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim dbParamValue As Object
        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into rp_ExcelReportConfig(")

        sqlCommand.Append("[ExcelReportConfigId], [ReportId], [Code], [Description], [SheetNumber], [RowNumber], [ColumnNumber], [CalcSequence], [Percentage], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [spname], [outputparamname], [param1], [divFactor], [isAbsolute]")
        sqlCommand.Append(") values( ")

        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ExcelReportConfigId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ReportId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Code"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Description"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SheetNumber"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("RowNumber"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ColumnNumber"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CalcSequence"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Percentage"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("spname"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("outputparamname"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("param1"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("divFactor"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("isAbsolute"))
        sqlCommand.Append(")")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If rp_excelreportconfig.ExcelReportConfigId.HasValue Then
            dbParamValue = rp_excelreportconfig.ExcelReportConfigId
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ExcelReportConfigId"), DbType.Int32, dbParamValue)
        If rp_excelreportconfig.ReportId.HasValue Then
            dbParamValue = rp_excelreportconfig.ReportId
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, dbParamValue)
        If rp_excelreportconfig.Code IsNot Nothing Then
            dbParamValue = rp_excelreportconfig.Code
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.[String], dbParamValue)
        If rp_excelreportconfig.Description IsNot Nothing Then
            dbParamValue = rp_excelreportconfig.Description
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.[String], dbParamValue)
        If rp_excelreportconfig.SheetNumber.HasValue Then
            dbParamValue = rp_excelreportconfig.SheetNumber
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SheetNumber"), DbType.Int32, dbParamValue)
        If rp_excelreportconfig.RowNumber.HasValue Then
            dbParamValue = rp_excelreportconfig.RowNumber
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("RowNumber"), DbType.Int32, dbParamValue)
        If rp_excelreportconfig.ColumnNumber.HasValue Then
            dbParamValue = rp_excelreportconfig.ColumnNumber
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ColumnNumber"), DbType.Int32, dbParamValue)
        If rp_excelreportconfig.CalcSequence.HasValue Then
            dbParamValue = rp_excelreportconfig.CalcSequence
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CalcSequence"), DbType.Int32, dbParamValue)
        If rp_excelreportconfig.Percentage.HasValue Then
            dbParamValue = rp_excelreportconfig.Percentage
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.[Decimal], dbParamValue)
        If rp_excelreportconfig.CreatedBy.HasValue Then
            dbParamValue = rp_excelreportconfig.CreatedBy
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbParamValue)
        If rp_excelreportconfig.CreatedOn.HasValue AndAlso rp_excelreportconfig.CreatedOn.Value <> DateTime.MinValue Then
            dbParamValue = rp_excelreportconfig.CreatedOn
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbParamValue)
        If rp_excelreportconfig.LastModifiedBy.HasValue Then
            dbParamValue = rp_excelreportconfig.LastModifiedBy
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParamValue)
        If rp_excelreportconfig.LastModifiedOn.HasValue AndAlso rp_excelreportconfig.LastModifiedOn.Value <> DateTime.MinValue Then
            dbParamValue = rp_excelreportconfig.LastModifiedOn
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParamValue)
        If rp_excelreportconfig.spname IsNot Nothing Then
            dbParamValue = rp_excelreportconfig.spname
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("spname"), DbType.[String], dbParamValue)
        If rp_excelreportconfig.outputparamname IsNot Nothing Then
            dbParamValue = rp_excelreportconfig.outputparamname
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("outputparamname"), DbType.[String], dbParamValue)
        If rp_excelreportconfig.param1 IsNot Nothing Then
            dbParamValue = rp_excelreportconfig.param1
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("param1"), DbType.[String], dbParamValue)
        If rp_excelreportconfig.divFactor.HasValue Then
            dbParamValue = rp_excelreportconfig.divFactor
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("divFactor"), DbType.Int32, dbParamValue)
        If rp_excelreportconfig.isAbsolute.HasValue Then
            dbParamValue = rp_excelreportconfig.isAbsolute
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("isAbsolute"), DbType.Boolean, dbParamValue)
            Try

            If transaction Is Nothing Then
                'executes insert query
                db.ExecuteScalar(dbCommand)
            Else
                'executes insert query
                db.ExecuteScalar(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If


        End Try
    End Sub

#End Region

#Region "Update Methods"

	''' <summary>
	''' Interacts with the database to update record.
	''' </summary>
	''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
	Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig_temp) As Integer
		Return Update(rp_excelreportconfig, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Interacts with the database to update record.
	''' </summary>
	''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
	''' <param name="transaction">This parameter takes transaction argument.</param>
	Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig_temp, transaction As DbTransaction) As Integer
		Return Update(rp_excelreportconfig, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Interacts with the database to update record based on passed Primary Key.
	''' </summary>
	''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
	''' <param name="transaction">This parameter takes transaction argument.</param>
  ''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
  Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig_temp, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Update(rp_excelreportconfig, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Interacts with the database to update record based on passed parameter.
	''' </summary>
	''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
  ''' <param name="criteria">This parameter takes criteria argument.</param>
  Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig_temp, criteria As String) As Integer
		Return Update(rp_excelreportconfig, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Interacts with the database to update record based on passed parameter.
	''' </summary>
	''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
	''' <param name="criteria">This parameter takes criteria argument.</param>
	''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
	Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig_temp, criteria As String, connectionStringName As String) As Integer
		Return Update(rp_excelreportconfig, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Interacts with the database to update record based on passed parameter.
	''' </summary>
	''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
	''' <param name="transaction">This parameter takes transaction argument.</param>
	''' <param name="criteria">This parameter takes criteria argument.</param>
  Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig_temp, criteria As String, transaction As DbTransaction) As Integer
		Return Update(rp_excelreportconfig, criteria, transaction, String.Empty)
	End Function
    ''' <summary>
    ''' Interacts with the database to update record based on passed parameter.
    ''' </summary>
    ''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
    ''' <param name="transaction">This parameter takes transaction argument.</param>
    ''' <param name="criteria">This parameter takes criteria argument.</param>
    ''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
  Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig_temp, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            ' For getting connection string from Web/App.config.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' For getting connectionstring from configuration file.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()
        If rp_excelreportconfig.ReportId.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ReportId = {0}", db.BuildParameterName("ReportId"))
        End If
        If rp_excelreportconfig.Code IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If
        If rp_excelreportconfig.Description IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
        End If
        If rp_excelreportconfig.SheetNumber.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SheetNumber = {0}", db.BuildParameterName("SheetNumber"))
        End If
        If rp_excelreportconfig.RowNumber.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("RowNumber = {0}", db.BuildParameterName("RowNumber"))
        End If
        If rp_excelreportconfig.ColumnNumber.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ColumnNumber = {0}", db.BuildParameterName("ColumnNumber"))
        End If
        If rp_excelreportconfig.CalcSequence.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CalcSequence = {0}", db.BuildParameterName("CalcSequence"))
        End If
        If rp_excelreportconfig.Percentage.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
        End If
        If rp_excelreportconfig.CreatedBy.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If rp_excelreportconfig.CreatedOn.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If rp_excelreportconfig.LastModifiedBy.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If rp_excelreportconfig.LastModifiedOn.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If rp_excelreportconfig.spname IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("spname = {0}", db.BuildParameterName("spname"))
        End If
        If rp_excelreportconfig.outputparamname IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("outputparamname = {0}", db.BuildParameterName("outputparamname"))
        End If
        If rp_excelreportconfig.param1 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("param1 = {0}", db.BuildParameterName("param1"))
        End If
        If rp_excelreportconfig.divFactor.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("divFactor = {0}", db.BuildParameterName("divFactor"))
        End If
        If rp_excelreportconfig.isAbsolute.HasValue Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("isAbsolute = {0}", db.BuildParameterName("isAbsolute"))
        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  ExcelReportConfigId = {0}", db.BuildParameterName("ExcelReportConfigId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        sqlCommand.Insert(0, "update rp_ExcelReportConfig set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If rp_excelreportconfig.ReportId IsNot Nothing Then
            If rp_excelreportconfig.ReportId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, rp_excelreportconfig.ReportId)
            End If
        End If
        If rp_excelreportconfig.Code IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.[String], rp_excelreportconfig.Code)
        End If
        If rp_excelreportconfig.Description IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.[String], rp_excelreportconfig.Description)
        End If
        If rp_excelreportconfig.SheetNumber IsNot Nothing Then
            If rp_excelreportconfig.SheetNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SheetNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SheetNumber"), DbType.Int32, rp_excelreportconfig.SheetNumber)
            End If
        End If
        If rp_excelreportconfig.RowNumber IsNot Nothing Then
            If rp_excelreportconfig.RowNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RowNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("RowNumber"), DbType.Int32, rp_excelreportconfig.RowNumber)
            End If
        End If
        If rp_excelreportconfig.ColumnNumber IsNot Nothing Then
            If rp_excelreportconfig.ColumnNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ColumnNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ColumnNumber"), DbType.Int32, rp_excelreportconfig.ColumnNumber)
            End If
        End If
        If rp_excelreportconfig.CalcSequence IsNot Nothing Then
            If rp_excelreportconfig.CalcSequence.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CalcSequence"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CalcSequence"), DbType.Int32, rp_excelreportconfig.CalcSequence)
            End If
        End If
        If rp_excelreportconfig.Percentage IsNot Nothing Then
            If rp_excelreportconfig.Percentage.Value = [Decimal].MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.[Decimal], DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.[Decimal], rp_excelreportconfig.Percentage)
            End If
        End If
        If rp_excelreportconfig.CreatedBy IsNot Nothing Then
            If rp_excelreportconfig.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_excelreportconfig.CreatedBy)
            End If
        End If
        If rp_excelreportconfig.CreatedOn IsNot Nothing Then
            If rp_excelreportconfig.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_excelreportconfig.CreatedOn)
            End If
        End If
        If rp_excelreportconfig.LastModifiedBy IsNot Nothing Then
            If rp_excelreportconfig.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_excelreportconfig.LastModifiedBy)
            End If
        End If
        If rp_excelreportconfig.LastModifiedOn IsNot Nothing Then
            If rp_excelreportconfig.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_excelreportconfig.LastModifiedOn)
            End If
        End If
        If rp_excelreportconfig.spname IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("spname"), DbType.[String], rp_excelreportconfig.spname)
        End If
        If rp_excelreportconfig.outputparamname IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("outputparamname"), DbType.[String], rp_excelreportconfig.outputparamname)
        End If
        If rp_excelreportconfig.param1 IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("param1"), DbType.[String], rp_excelreportconfig.param1)
        End If
        If rp_excelreportconfig.divFactor IsNot Nothing Then
            If rp_excelreportconfig.divFactor.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("divFactor"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("divFactor"), DbType.Int32, rp_excelreportconfig.divFactor)
            End If
        End If
        If rp_excelreportconfig.isAbsolute IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("isAbsolute"), DbType.[Boolean], rp_excelreportconfig.isAbsolute)
        End If

        If [String].IsNullOrEmpty(criteria) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("ExcelReportConfigId"), DbType.Int32, rp_excelreportconfig.ExcelReportConfigId)
        End If

        Try

            If transaction Is Nothing Then
                'executes update query
                Return db.ExecuteNonQuery(dbCommand)
            Else
                'executes update query
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Interacts with the database to delete record.
    ''' </summary>
    ''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
    Public Shared Function Delete(rp_excelreportconfig As rp_ExcelReportConfig_temp) As Integer
		Return Delete(rp_excelreportconfig, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Interacts with the database to delete record.
	''' </summary>
	''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
	''' <param name="transaction">This parameter takes transaction argument.</param>
	Public Shared Function Delete(rp_excelreportconfig As rp_ExcelReportConfig_temp, transaction As System.Data.Common.DbTransaction) As Integer
		Return Delete(rp_excelreportconfig, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Interacts with the database to delete record.
	''' </summary>
	''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
	''' <param name="transaction">This parameter takes transaction argument.</param>
	''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
	Public Shared Function Delete(rp_excelreportconfig As rp_ExcelReportConfig_temp, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
		Return Delete(rp_excelreportconfig, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Interacts with the database to delete record based on passed parameter.
	''' </summary>
  ''' <param name="criteria">This parameter takes criteria argument.</param>
  Public Shared Function Delete(criteria As String) As Integer
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Interacts with the database to delete record based on passed parameter.
	''' </summary>
	''' <param name="criteria">This parameter takes criteria argument.</param>
  ''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
  Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Interacts with the database to delete record based on passed parameter.
	''' </summary>
	''' <param name="criteria">This parameter takes criteria argument.</param>
	''' <param name="transaction">This parameter takes transaction argument.</param>
  Public Shared Function Delete(criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function
    ''' <summary>
    ''' Interacts with the database to delete record based on passed parameter.
    ''' </summary>
    ''' <param name="rp_excelreportconfig">This is a rp_ExcelReportConfig entity object passed as reference.</param>
    ''' <param name="criteria">This parameter takes criteria argument.</param>
    ''' <param name="transaction">This parameter takes transaction argument.</param>
    ''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
  Public Shared Function Delete(rp_excelreportconfig As rp_ExcelReportConfig_temp, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            ' For getting connection string from Web/App.config.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' For getting connectionstring from configuration file.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from rp_ExcelReportConfig")
        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where ExcelReportConfigId =  {0}", db.BuildParameterName("ExcelReportConfigId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If [String].IsNullOrEmpty(criteria) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("ExcelReportConfigId"), DbType.Int32, rp_excelreportconfig.ExcelReportConfigId)
        End If

        Try

            If transaction Is Nothing Then
                'executes delete query
                Return db.ExecuteNonQuery(dbCommand)
            Else
                'executes delete query
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#End Region

#Region "Select Methods"

    ''' <summary>
    ''' Interacts with the database to select  record(s).
    ''' </summary>
    ''' <param name="criteria">This parameter takes criteria argument.</param>
    Public Shared Function Retrieve(criteria As String) As List(Of rp_ExcelReportConfig_temp)
		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' Interacts with the database to select record(s)
	''' </summary>
	''' <param name="criteria">This parameter takes criteria argument.</param>
	''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
	''' <returns>Returns a list of rp_ExcelReportConfig entity.</returns>
	Public Shared Function Retrieve(criteria As [String], connectionStringName As [String]) As List(Of rp_ExcelReportConfig_temp)
        Dim query As String = "select * from rp_ExcelReportConfig"


        If Not [String].IsNullOrEmpty(criteria) Then
            query += " where " & criteria
        End If

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            ' For getting connection string from Web/App.config.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' For getting connectionstring from configuration file.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing

        Try

            ' create command object from query
            dataReader = db.ExecuteReader(CommandType.Text, query)

            ' return list of object
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

	''' <summary>
	''' Interacts with the database to select all record(s)
	''' </summary>
	''' <returns>Returns a list of rp_ExcelReportConfig entity.</returns>
  Public Shared Function Retrieve() As List(Of rp_ExcelReportConfig_temp)
		Return Retrieve([String].Empty, String.Empty)
	End Function

	''' <summary>
	''' Interacts with the database to select record based on Primary key(s)
	''' </summary>
	''' <param name="excelreportconfigid">This parameter takes Primary Key argument.</param>
	''' <param name="connectionStringName">This parameter takes connectionstring value.</param>
	''' <returns>Returns a rp_ExcelReportConfig entity.</returns>
	Public Shared Function RetrieveByKey(excelreportconfigid As Integer, connectionStringName As String) As rp_ExcelReportConfig_temp

		Dim rp_excelreportconfigList As List(Of rp_ExcelReportConfig_temp) = Retrieve([String].Format("ExcelReportConfigId = {0}", excelreportconfigid), connectionStringName)
		If rp_excelreportconfigList.Count = 0 Then
			Return Nothing
		End If

		Return rp_excelreportconfigList(0)
	End Function

	''' <summary>
	''' Interacts with the database to select record based on Primary key(s)
	''' </summary>
	''' <param name="excelreportconfigid">This parameter takes Primary Key argument.</param>
  Public Shared Function RetrieveByKey(excelreportconfigid As Integer) As rp_ExcelReportConfig_temp
		Return RetrieveByKey(excelreportconfigid, String.Empty)
	End Function

	''' <summary>
	''' Builds the List of objects from records returned from database.
	''' </summary>
	''' <param name="dataReader">This parameter contains resultset from database.</param>
	Private Shared Function BuildList(dataReader As IDataReader) As List(Of rp_ExcelReportConfig_temp)
		Dim rp_excelreportconfigList As New List(Of rp_ExcelReportConfig_temp)()
		Dim temprp_ExcelreportconfigObj As rp_ExcelReportConfig_temp
		While dataReader.Read()
            temprp_ExcelreportconfigObj = New rp_ExcelReportConfig_temp()
			If Not IsDBNull(dataReader("ExcelReportConfigId")) Then
				temprp_ExcelreportconfigObj.ExcelReportConfigId = CInt(dataReader("ExcelReportConfigId"))
			End If
			If Not IsDBNull(dataReader("ReportId")) Then
				temprp_ExcelreportconfigObj.ReportId = CInt(dataReader("ReportId"))
			End If
			If Not IsDBNull(dataReader("Code")) Then
				temprp_ExcelreportconfigObj.Code = CStr(dataReader("Code"))
			End If
			If Not IsDBNull(dataReader("Description")) Then
				temprp_ExcelreportconfigObj.Description = CStr(dataReader("Description"))
			End If
			If Not IsDBNull(dataReader("SheetNumber")) Then
				temprp_ExcelreportconfigObj.SheetNumber = CInt(dataReader("SheetNumber"))
			End If
			If Not IsDBNull(dataReader("RowNumber")) Then
				temprp_ExcelreportconfigObj.RowNumber = CInt(dataReader("RowNumber"))
			End If
			If Not IsDBNull(dataReader("ColumnNumber")) Then
				temprp_ExcelreportconfigObj.ColumnNumber = CInt(dataReader("ColumnNumber"))
			End If
			If Not IsDBNull(dataReader("CalcSequence")) Then
				temprp_ExcelreportconfigObj.CalcSequence = CInt(dataReader("CalcSequence"))
			End If
			If Not IsDBNull(dataReader("Percentage")) Then
				temprp_ExcelreportconfigObj.Percentage = CDec(dataReader("Percentage"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				temprp_ExcelreportconfigObj.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				temprp_ExcelreportconfigObj.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				temprp_ExcelreportconfigObj.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				temprp_ExcelreportconfigObj.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If
			If Not IsDBNull(dataReader("spname")) Then
				temprp_ExcelreportconfigObj.spname = CStr(dataReader("spname"))
			End If
			If Not IsDBNull(dataReader("outputparamname")) Then
				temprp_ExcelreportconfigObj.outputparamname = CStr(dataReader("outputparamname"))
			End If
			If Not IsDBNull(dataReader("param1")) Then
				temprp_ExcelreportconfigObj.param1 = CStr(dataReader("param1"))
			End If
			If Not IsDBNull(dataReader("divFactor")) Then
				temprp_ExcelreportconfigObj.divFactor = CInt(dataReader("divFactor"))
			End If
			If Not IsDBNull(dataReader("isAbsolute")) Then
				temprp_ExcelreportconfigObj.isAbsolute = CBool(dataReader("isAbsolute"))
			End If
			rp_excelreportconfigList.Add(temprp_ExcelreportconfigObj)
		End While

		Return rp_excelreportconfigList
	End Function


    ''' <summary>
    ''' Converts datatable to List of rp_ExcelReportConfig entity
    ''' </summary>
    ''' <param name="dt">This parameter takes Datatable as argument.</param>
    ''' <remarks></remarks>
    ''' <returns>Returns a list of rp_ExcelReportConfig entity.</returns>
  Public Shared Function ToListOfObjects(dt As DataTable) As List(Of rp_ExcelReportConfig_temp)
		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			Dim rp_excelreportconfigList As New List(Of rp_ExcelReportConfig_temp)()
			Dim temprp_excelreportconfigrow As DataRow
			Dim temprp_excelreportconfigobj As New rp_ExcelReportConfig_temp()
			Dim pis As System.Reflection.PropertyInfo() = temprp_excelreportconfigobj.[GetType]().GetProperties()
			For iCounter As Integer = 0 To dt.Rows.Count - 1
				temprp_excelreportconfigrow = dt.Rows(iCounter)
				temprp_excelreportconfigobj = New rp_ExcelReportConfig_temp()
				For Each pi As System.Reflection.PropertyInfo In pis
					If Not temprp_excelreportconfigrow(pi.Name) Is DBNull.Value Then
						pi.SetValue(temprp_excelreportconfigobj, temprp_excelreportconfigrow(pi.Name), Nothing)
					Else
						pi.SetValue(temprp_excelreportconfigobj, Nothing, Nothing)
					End If
				Next
				rp_excelreportconfigList.Add(temprp_excelreportconfigobj)

			Next
			temprp_excelreportconfigobj = Nothing
			pis = Nothing
			Return rp_excelreportconfigList
		End If
	End Function
    ''' <summary>
    ''' Converts List  of rp_ExcelReportConfig entity to datatable
    ''' </summary>
    ''' <param name="rp_excelreportconfigList">This is a generic list parameter used to convert to datatable.</param>
    ''' <remarks></remarks>
    ''' <returns>Returns a datatable.</returns>
  Public Shared Function ToDataTable(rp_excelreportconfigList As List(Of rp_ExcelReportConfig_temp)) As DataTable
		If rp_excelreportconfigList.Count = 0 Then
			Return Nothing
		Else
      Dim pis As System.Reflection.PropertyInfo() = rp_excelreportconfigList(0).[GetType]().GetProperties()
      Dim dt As New DataTable()
      Dim temprp_excelreportconfigrow As DataRow
      Dim iCounter As Integer = 0
      While iCounter < pis.Length
        Dim temppropertyinfo As System.Reflection.PropertyInfo = pis(iCounter)
        If temppropertyinfo.PropertyType.IsGenericType Then
          dt.Columns.Add(New DataColumn(temppropertyinfo.Name, Type.[GetType](temppropertyinfo.PropertyType.ToString().Substring(temppropertyinfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
          dt.Columns.Add(New DataColumn(temppropertyinfo.Name, temppropertyinfo.PropertyType))
        End If
        iCounter += 1
      End While
      iCounter = 0
      While iCounter < rp_excelreportconfigList.Count
        Dim temprp_ExcelreportconfigObj As rp_ExcelReportConfig_temp = rp_excelreportconfigList(iCounter)
        temprp_excelreportconfigrow = dt.NewRow()
        For Each pi As System.Reflection.PropertyInfo In pis
          If pi.GetValue(temprp_ExcelreportconfigObj, Nothing) Is Nothing Then
            temprp_excelreportconfigrow(pi.Name) = DBNull.Value
          Else
            temprp_excelreportconfigrow(pi.Name) = pi.GetValue(temprp_ExcelreportconfigObj, Nothing)
          End If
        Next
        dt.Rows.Add(temprp_excelreportconfigrow)
        iCounter += 1
      End While
      temprp_excelreportconfigrow = Nothing
      pis = Nothing
      Return dt
		End If
	End Function

#End Region

End Class
End Namespace
