#Region "Using directives"
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Data.SqlClient
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' This class is Data Access Component for the table 'rp_ExcelReportConfig'
	''' </summary>
	Public Class rp_ExcelReportConfigDalc
	
		''' <summary>
    	''' Inserts a record into the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to insert.</param>
		Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig)
		
			' Nothing assigned to an Integer yields 0. The variable exists only so the full
			' overload has a ByRef target for the new identity, and the value is dropped when this
			' overload returns.
			Dim ExcelReportConfigId As Integer = Nothing  
			' An empty connection string name makes the full overload fall back to
			' ConfigManager.ConnectionStringName. A Nothing transaction makes it run the insert on
			' a connection of its own.
			Insert(rp_excelreportconfig, Nothing, String.Empty, ExcelReportConfigId)
		End Sub
		''' <summary>
    	''' Inserts a record into the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to insert.</param>
		Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig, connectionStringName As String)
		
			' This uses the same discard pattern as the first overload. Only the target database
			' changes, and it is selected by connectionStringName.
			Dim ExcelReportConfigId As Integer = Nothing  
			Insert(rp_excelreportconfig, Nothing, connectionStringName, ExcelReportConfigId)
		End Sub
		''' <summary>
    	''' Inserts a record into the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to insert.</param>
    	''' <param name="ExcelReportConfigId">The new ExcelReportConfigId will be available in this variable.</param>
		Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig, ByRef ExcelReportConfigId As Integer)
			' The caller's variable is passed straight through by reference. After the call it
			' holds the scope_identity() value that the full overload reads back.
			Insert(rp_excelreportconfig, Nothing, String.Empty, ExcelReportConfigId)
		End Sub
		''' <summary>
    	''' Inserts a record into the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to insert.</param>
    	''' <param name="ExcelReportConfigId">The new ExcelReportConfigId will be available in this variable.</param>
		Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig, connectionStringName As String, ByRef ExcelReportConfigId As Integer)
			Insert(rp_excelreportconfig, Nothing, connectionStringName, ExcelReportConfigId)
		End Sub
		''' <summary>
    	''' Inserts a record into the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to insert.</param>
    	''' <param name="transaction">A valid transaction object.</param>
    	''' <param name="ExcelReportConfigId">The new ExcelReportConfigId will be available in this variable.</param>
		Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig, transaction As DbTransaction, ByRef ExcelReportConfigId As Integer)
			' String.Empty selects the default connection string while still enlisting the insert
			' in the caller's transaction.
			Insert(rp_excelreportconfig, transaction, String.Empty, ExcelReportConfigId)
		End Sub
		''' <summary>
    	''' Inserts a record into the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to insert.</param>
    	''' <param name="transaction">A valid transaction object.</param>
		Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig, transaction As DbTransaction, connectionStringName As String)
		
			' The identity is produced but discarded. A caller that needs the new key must use an
			' overload that takes ExcelReportConfigId ByRef.
			Dim ExcelReportConfigId As Integer = Nothing 
			Insert(rp_excelreportconfig, transaction, connectionStringName, ExcelReportConfigId)
		End Sub
		''' <summary>
    	''' Inserts a record into the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to insert.</param>
    	''' <param name="transaction">A valid transaction object.</param>
		Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig, transaction As DbTransaction)
		
			Dim ExcelReportConfigId As Integer = Nothing 
			Insert(rp_excelreportconfig, transaction, String.Empty, ExcelReportConfigId)
		End Sub
		''' <summary>
    	''' Inserts a record into the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to insert.</param>
    	''' <param name="transaction">A valid transaction object.</param>
    	''' <param name="ExcelReportConfigId">The new ExcelReportConfigId will be available in this variable.</param>
		Public Shared Sub Insert(rp_excelreportconfig As rp_ExcelReportConfig, transaction As DbTransaction, connectionStringName As String, ByRef ExcelReportConfigId As Integer)

			' Every public Insert overload ends here. An empty or Nothing connectionStringName
			' picks the default name from ConfigManager. Any other value must name a connection
			' string that DatabaseFactory.CreateDatabase can resolve from configuration.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If		
				
				Dim dbCommand As DbCommand
				
				' The column list and the values list are written in the same order. A column
				' added to one must be added at the same position in the other, and a matching
				' parameter must be added below.
				Dim sqlQuery As New StringBuilder
				sqlQuery.Append("insert into rp_ExcelReportConfig(")
				' The identity column ExcelReportConfigId is not listed because the database
				' assigns it. Its value comes back through the trailing select.
				sqlQuery.Append("[ReportId], [Code], [Description], [SheetNumber], [RowNumber], [ColumnNumber], [CalcSequence], [Percentage], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [spname], [outputparamname], [param1], [divFactor], [isAbsolute]")
				sqlQuery.Append(") values( ")
				' BuildParameterName adds the provider's parameter prefix; on SQL Server, ReportId
				' becomes @ReportId. The same call is reused when each parameter is added, so the
				' placeholder in the text and the parameter name always match.
				sqlQuery.AppendFormat("{0}", db.BuildParameterName("ReportId"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Code"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Description"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("SheetNumber"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("RowNumber"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ColumnNumber"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CalcSequence"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Percentage"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("spname"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("outputparamname"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("param1"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("divFactor"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("isAbsolute"))
				sqlQuery.Append(")")
				' This select runs in the same batch as the insert. scope_identity() therefore
				' returns the identity generated by this statement in this scope, and
				' ExecuteScalar reads it as the first column of the first row.
				sqlQuery.Append(" select scope_identity()")
				' GetSqlStringCommand wraps the finished text as a text command. Parameters are
				' attached afterwards, under the same names that appear in the text.
				dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
				' Each property below is mapped the same way. Nothing becomes DBNull.Value so the
				' column is written as NULL, and any other value is passed with the stated DbType.
				' For example, ReportId = 7 is sent as Int32 7, and ReportId = Nothing is sent as
				' NULL.
				Dim oReportId As Object
				If rp_excelreportconfig.ReportId IsNot Nothing Then
					oReportId = rp_excelreportconfig.ReportId
				Else
					oReportId = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, oReportId)

				Dim oCode As Object
				If rp_excelreportconfig.Code IsNot Nothing Then
					oCode = rp_excelreportconfig.Code
				Else
					oCode = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, oCode)

				Dim oDescription As Object
				If rp_excelreportconfig.Description IsNot Nothing Then
					oDescription = rp_excelreportconfig.Description
				Else
					oDescription = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, oDescription)

				Dim oSheetNumber As Object
				If rp_excelreportconfig.SheetNumber IsNot Nothing Then
					oSheetNumber = rp_excelreportconfig.SheetNumber
				Else
					oSheetNumber = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("SheetNumber"), DbType.Int32, oSheetNumber)

				Dim oRowNumber As Object
				If rp_excelreportconfig.RowNumber IsNot Nothing Then
					oRowNumber = rp_excelreportconfig.RowNumber
				Else
					oRowNumber = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("RowNumber"), DbType.Int32, oRowNumber)

				Dim oColumnNumber As Object
				If rp_excelreportconfig.ColumnNumber IsNot Nothing Then
					oColumnNumber = rp_excelreportconfig.ColumnNumber
				Else
					oColumnNumber = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("ColumnNumber"), DbType.Int32, oColumnNumber)

				Dim oCalcSequence As Object
				If rp_excelreportconfig.CalcSequence IsNot Nothing Then
					oCalcSequence = rp_excelreportconfig.CalcSequence
				Else
					oCalcSequence = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("CalcSequence"), DbType.Int32, oCalcSequence)

				Dim oPercentage As Object
				If rp_excelreportconfig.Percentage IsNot Nothing Then
					oPercentage = rp_excelreportconfig.Percentage
				Else
					oPercentage = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, oPercentage)

				Dim oCreatedBy As Object
				If rp_excelreportconfig.CreatedBy IsNot Nothing Then
					oCreatedBy = rp_excelreportconfig.CreatedBy
				Else
					oCreatedBy = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, oCreatedBy)

				Dim oCreatedOn As Object
				' Dates get one extra rule here: DateTime.MinValue is treated like Nothing and
				' stored as NULL. An unset DateTime therefore never reaches the database as year
				' 1, which lies outside the range of a SQL Server datetime column.
				If rp_excelreportconfig.CreatedOn IsNot Nothing AndAlso rp_excelreportconfig.CreatedOn.Value <> DateTime.MinValue Then
					oCreatedOn = rp_excelreportconfig.CreatedOn
				Else
					oCreatedOn = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, oCreatedOn)

				Dim oLastModifiedBy As Object
				If rp_excelreportconfig.LastModifiedBy IsNot Nothing Then
					oLastModifiedBy = rp_excelreportconfig.LastModifiedBy
				Else
					oLastModifiedBy = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oLastModifiedBy)

				Dim oLastModifiedOn As Object
				If rp_excelreportconfig.LastModifiedOn IsNot Nothing AndAlso rp_excelreportconfig.LastModifiedOn.Value <> DateTime.MinValue Then
					oLastModifiedOn = rp_excelreportconfig.LastModifiedOn
				Else
					oLastModifiedOn = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oLastModifiedOn)
				
				Dim ospname As Object
				If rp_excelreportconfig.spname IsNot Nothing Then
					ospname = rp_excelreportconfig.spname
				Else
					ospname = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("spname"), DbType.String, ospname)

				Dim ooutputparamname As Object
				If rp_excelreportconfig.outputparamname IsNot Nothing Then
					ooutputparamname = rp_excelreportconfig.outputparamname
				Else
					ooutputparamname = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("outputparamname"), DbType.String, ooutputparamname)

				Dim oparam1 As Object
				If rp_excelreportconfig.param1 IsNot Nothing Then
					oparam1 = rp_excelreportconfig.param1
				Else
					oparam1 = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("param1"), DbType.String, oparam1)

				Dim odivFactor As Object
				If rp_excelreportconfig.divFactor IsNot Nothing Then
					odivFactor = rp_excelreportconfig.divFactor
				Else
					odivFactor = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("divFactor"), DbType.Int32, odivFactor)

				Dim oisAbsolute As Object
				If rp_excelreportconfig.isAbsolute IsNot Nothing Then
					oisAbsolute = rp_excelreportconfig.isAbsolute
				Else
					oisAbsolute = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("isAbsolute"), DbType.Boolean, oisAbsolute)


			' The scalar is converted with CInt. scope_identity() returns a numeric value, so an
			' identity above Integer.MaxValue would make CInt throw an OverflowException.
			Try	
				' Without a transaction, the Database object opens a connection just for this
				' call. With a transaction, the command joins it, and committing or rolling back
				' stays with the caller.
				If transaction Is Nothing Then
					' If execution throws, the ByRef variable is never assigned, so the caller's
					' variable keeps whatever value it held before the call.
					ExcelReportConfigId = CInt(db.ExecuteScalar(dbCommand))				
				Else
					' The command is built from the Database chosen by name but executed on the
					' transaction's connection. The transaction should therefore belong to that
					' same database.
					ExcelReportConfigId = CInt(db.ExecuteScalar(dbCommand, transaction))		
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is only touched when no transaction was passed. A transaction's
				' connection must stay open for the caller's later commands, and closing it here
				' would end that unit of work.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub
		''' <summary>
    	''' Updates a record in the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to Update.</param>
		Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig) As Integer
			' Passing Nothing as criteria makes the full overload match the row by
			' rp_excelreportconfig.ExcelReportConfigId.
			Return Update(rp_excelreportconfig, Nothing, Nothing, String.Empty)
		End Function
		''' <summary>
    	''' Updates a record in the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to Update.</param>
    	''' <param name="transaction">A valid transaction object.</param>
		Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig, transaction As DbTransaction) As Integer
			' The key-based where clause is used here as well. Only the transaction changes, so
			' the update commits or rolls back with the caller's other work.
			Return Update(rp_excelreportconfig, Nothing, transaction, String.Empty)		
		End Function
		''' <summary>
    	''' Updates a record in the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to Update.</param>
    	''' <param name="transaction">A valid transaction object.</param>
		Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(rp_excelreportconfig, Nothing, transaction, connectionStringName)		
		End Function
		''' <summary>
    	''' Updates a record in the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to Update.</param>
    	''' <param name="criteria">criteria to update.</param>
		Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig, criteria As String) As Integer
			' criteria replaces the key match and is appended after where as SQL text, so it must
			' be a complete condition such as ReportId = 3. It may match many rows, and every one
			' of them receives the same SET values.
			Return Update(rp_excelreportconfig, criteria, Nothing, String.Empty)		
		End Function
		''' <summary>
    	''' Updates a record in the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to Update.</param>
    	''' <param name="criteria">criteria to update.</param>
		Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig, criteria As String, connectionStringName As String) As Integer
			' This is a criteria update against a named connection string instead of the default
			' one.
			Return Update(rp_excelreportconfig, criteria, Nothing, connectionStringName)		
		End Function
		''' <summary>
    	''' Updates a record in the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to Update.</param>
    	''' <param name="criteria">criteria to update.</param>
    	''' <param name="transaction">A valid transaction object.</param>
		Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig, criteria As String, transaction As DbTransaction) As Integer
			Return Update(rp_excelreportconfig, criteria, transaction, String.Empty)		
		End Function
		''' <summary>
    	''' Updates a record in the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to Update.</param>
    	''' <param name="criteria">criteria to update.</param>
    	''' <param name="transaction">A valid transaction object.</param>
		Public Shared Function Update(rp_excelreportconfig As rp_ExcelReportConfig, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			
			' All Update overloads end here. The SET list is built only from properties that are
			' not Nothing, so Nothing means "leave the column unchanged" rather than "write NULL".
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If	
			
			' The command is created only after the complete statement text is known, because the
			' SET list depends on which properties are present.
			Dim dbCommand As DbCommand
		
			Dim sqlQuery As New StringBuilder
			
			' The separator test checks whether anything has already been appended. The first
			' assigned column gets no leading comma, and each later column gets one.
			If rp_excelreportconfig.ReportId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ReportId = {0}", db.BuildParameterName("ReportId"))
			End If
			If rp_excelreportconfig.Code IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
			End If
			If rp_excelreportconfig.Description IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
			End If
			If rp_excelreportconfig.SheetNumber IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("SheetNumber = {0}", db.BuildParameterName("SheetNumber"))
			End If
			If rp_excelreportconfig.RowNumber IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("RowNumber = {0}", db.BuildParameterName("RowNumber"))
			End If
			If rp_excelreportconfig.ColumnNumber IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ColumnNumber = {0}", db.BuildParameterName("ColumnNumber"))
			End If
			If rp_excelreportconfig.CalcSequence IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CalcSequence = {0}", db.BuildParameterName("CalcSequence"))
			End If
			If rp_excelreportconfig.Percentage IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
			End If
			If rp_excelreportconfig.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			' Unlike Insert, a CreatedOn of DateTime.MinValue still enters the SET list here. The
			' parameter block below is what turns that sentinel into NULL.
			If rp_excelreportconfig.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If rp_excelreportconfig.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If rp_excelreportconfig.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If rp_excelreportconfig.spname IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("spname = {0}", db.BuildParameterName("spname"))
			End If
			If rp_excelreportconfig.outputparamname IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("outputparamname = {0}", db.BuildParameterName("outputparamname"))
			End If
			If rp_excelreportconfig.param1 IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("param1 = {0}", db.BuildParameterName("param1"))
			End If
			If rp_excelreportconfig.divFactor IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("divFactor = {0}", db.BuildParameterName("divFactor"))
			End If
			If rp_excelreportconfig.isAbsolute IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("isAbsolute = {0}", db.BuildParameterName("isAbsolute"))
			End If

			' If every property is Nothing there is nothing to set. In that case 0 is returned as
			' the affected-row count without opening a connection or running any SQL.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' The key placeholder is added only when criteria is empty. The matching parameter is
			' added later under the same test, so the two must be changed together.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  ExcelReportConfigId = {0}", db.BuildParameterName("ExcelReportConfigId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
            ' The update prefix is inserted last because the emptiness and separator checks above
            ' rely on the builder holding only the SET list. Example: Code = "X", SheetNumber =
            ' Integer.MinValue, everything else Nothing and no criteria gives update
            ' rp_ExcelReportConfig set Code = @Code, SheetNumber = @SheetNumber where
            ' ExcelReportConfigId = @ExcelReportConfigId, with SheetNumber sent as NULL.
            sqlQuery.Insert(0, "update rp_ExcelReportConfig set ")			
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			' Parameters are added under the same Nothing tests as the SET list, so every
			' placeholder gets exactly one parameter. For numeric and date properties, the type's
			' MinValue is a sentinel meaning "store NULL", because Nothing already means "leave
			' unchanged".
			If rp_excelreportconfig.ReportId IsNot Nothing Then
				If rp_excelreportconfig.ReportId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, rp_excelreportconfig.ReportId)
				End If
			End If
			' String properties have no sentinel. Nothing skips the column, and an empty string is
			' written as an empty string, so this method cannot set a string column back to NULL.
			If rp_excelreportconfig.Code IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, rp_excelreportconfig.Code)
			End If
			If rp_excelreportconfig.Description IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, rp_excelreportconfig.Description)
			End If
			If rp_excelreportconfig.SheetNumber IsNot Nothing Then
				If rp_excelreportconfig.SheetNumber.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("SheetNumber"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("SheetNumber"), DbType.Int32, rp_excelreportconfig.SheetNumber)
				End If
			End If
			If rp_excelreportconfig.RowNumber IsNot Nothing Then
				If rp_excelreportconfig.RowNumber.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("RowNumber"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("RowNumber"), DbType.Int32, rp_excelreportconfig.RowNumber)
				End If
			End If
			If rp_excelreportconfig.ColumnNumber IsNot Nothing Then
				If rp_excelreportconfig.ColumnNumber.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ColumnNumber"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ColumnNumber"), DbType.Int32, rp_excelreportconfig.ColumnNumber)
				End If
			End If
			If rp_excelreportconfig.CalcSequence IsNot Nothing Then
				If rp_excelreportconfig.CalcSequence.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CalcSequence"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CalcSequence"), DbType.Int32, rp_excelreportconfig.CalcSequence)
				End If
			End If
			' Decimal.MinValue plays the same sentinel role for Percentage. Percentage =
			' Decimal.MinValue stores NULL, while 0 stores 0.
			If rp_excelreportconfig.Percentage IsNot Nothing Then
				If rp_excelreportconfig.Percentage.Value = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, rp_excelreportconfig.Percentage)
				End If
			End If
			If rp_excelreportconfig.CreatedBy IsNot Nothing Then
				If rp_excelreportconfig.CreatedBy.Value = Integer.MinValue Then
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
				If rp_excelreportconfig.LastModifiedBy.Value = Integer.MinValue Then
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
				db.AddInParameter(dbCommand, db.BuildParameterName("spname"), DbType.String, rp_excelreportconfig.spname)
			End If
			If rp_excelreportconfig.outputparamname IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("outputparamname"), DbType.String, rp_excelreportconfig.outputparamname)
			End If
			If rp_excelreportconfig.param1 IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("param1"), DbType.String, rp_excelreportconfig.param1)
			End If
			If rp_excelreportconfig.divFactor IsNot Nothing Then
				If rp_excelreportconfig.divFactor.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("divFactor"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("divFactor"), DbType.Int32, rp_excelreportconfig.divFactor)
				End If
			End If
			' isAbsolute is a Boolean with no sentinel. Once present it is written as True or
			' False, so it cannot be cleared to NULL through this method.
			If rp_excelreportconfig.isAbsolute IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("isAbsolute"), DbType.Boolean, rp_excelreportconfig.isAbsolute)
			End If
			
			' This mirrors the where-clause choice above. When criteria is given, the object's
			' ExcelReportConfigId is ignored entirely.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ExcelReportConfigId"), DbType.Int32, rp_excelreportconfig.ExcelReportConfigId)
			End If

			' ExecuteNonQuery reports the rows changed. The result is 0 when the key matches no
			' row, which lets callers detect a missing record.
			Dim affectedRows As Integer
			Try
				If transaction Is Nothing Then
					' The Database object opens and manages its own connection for this single
					' call.
					affectedRows = db.ExecuteNonQuery(dbCommand) 
				Else
					affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' This is the same connection rule as Insert: close only what this method opened,
				' and leave a transaction's connection to its owner.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If			
				End If
			End Try
			Return affectedRows
		End Function
		''' <summary>
    	''' Deletes a record from the rp_ExcelReportConfig table by its primary key.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to delete.</param>
		Public Shared Function Delete(rp_excelreportconfig As rp_ExcelReportConfig) As Integer		
			' This deletes by key. With no criteria, the full overload reads
			' rp_excelreportconfig.ExcelReportConfigId, so the object passed here must not be
			' Nothing.
			Return Delete(rp_excelreportconfig, Nothing, Nothing, String.Empty)
		End Function
		''' <summary>
    	''' Deletes a record from the rp_ExcelReportConfig table by its primary key.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to delete.</param>
    	''' <param name="transaction">A valid transaction object.</param>
		Public Shared Function Delete(rp_excelreportconfig As rp_ExcelReportConfig, transaction As DbTransaction) As Integer
			Return Delete(rp_excelreportconfig, Nothing, transaction, String.Empty)
		End Function
		''' <summary>
    	''' Deletes a record from the rp_ExcelReportConfig table by its primary key.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to delete.</param>
    	''' <param name="transaction">A valid transaction object.</param>
		Public Shared Function Delete(rp_excelreportconfig As rp_ExcelReportConfig, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(rp_excelreportconfig, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Criteria-only deletes pass Nothing for the object, so criteria must be non-empty here.
		''' The object's key is read only when criteria is empty.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		''' <summary>
		''' This is a criteria delete inside the caller's transaction, using the default connection
		''' string.
		''' </summary>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		''' <summary>
    	''' Deletes records from the rp_ExcelReportConfig table by its primary key or by criteria.
    	''' </summary>
    	''' <param name="rp_excelreportconfig">rp_ExcelReportConfig to delete.</param>
    	''' <param name="transaction">A valid transaction object.</param>
		Public Shared Function Delete(rp_excelreportconfig As rp_ExcelReportConfig, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			' All Delete overloads end here. It removes either the single row whose
			' ExcelReportConfigId equals the object's key, or every row matching criteria, and
			' returns how many rows were removed.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If		
			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder
			
			sqlQuery.AppendFormat("delete from rp_ExcelReportConfig")
			' criteria is appended verbatim after where. For example, criteria ReportId = 4 yields
			' delete from rp_ExcelReportConfig where ReportId = 4, which may remove many rows.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where ExcelReportConfigId =  {0}", db.BuildParameterName("ExcelReportConfigId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			 		
			' This uses the same test as the where clause above, so the key placeholder and its
			' parameter always appear together.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ExcelReportConfigId"), DbType.Int32, rp_excelreportconfig.ExcelReportConfigId)
			End If
			' Nothing for an Integer is 0. ExecuteNonQuery overwrites it with the number of rows
			' deleted, which stays 0 when nothing matched.
			Dim rowsAffected As Integer = Nothing
			Try
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If	
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert and Update, the connection is closed only when this method opened
				' it without a transaction.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If		
			End Try
			Return rowsAffected
		End Function

#Region "Select Functions"
		''' <summary>
    	''' Selects records from the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="criteria">criteria to select.</param>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of rp_ExcelReportConfig)
		
			' Every column is selected because BuildList reads each property's column by name. A
			' narrower column list would make BuildList fail on the first column it cannot find.
			Dim sqlQuery As String = "select * from rp_ExcelReportConfig"
			' An empty criteria returns the whole table. Otherwise criteria is appended as SQL
			' text, so any values in it must already be written as SQL literals, for example Code
			' = 'ABC'.
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery &= " where " & criteria
			End If			

			Dim db As Database
			' The read runs on its own connection. Retrieve takes no transaction parameter, so it
			' cannot join a caller's transaction.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If			

			Dim dataReader As IDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				' BuildList reads the reader to the end before Return completes. The Finally block
				' therefore closes the reader only after every row is in the list.
				Return BuildList(dataReader) 
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed even when BuildList throws. The IsClosed check avoids
				' closing a reader that is already closed.
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try			
		End Function
		''' <summary>
		''' With no criteria and the default connection, this returns every row of the table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of rp_ExcelReportConfig)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
    	''' Selects records from the rp_ExcelReportConfig table.
    	''' </summary>
    	''' <param name="criteria">criteria to select.</param>
		Public Shared Function Retrieve(criteria As String) As List(Of rp_ExcelReportConfig)
            ' An empty connection string name makes the main Retrieve use ConfigManager's default.
            Return Retrieve(criteria, string.Empty)
		End Function		

		''' <summary>
    	''' Selects a record from the rp_ExcelReportConfig table by its primary key.
    	''' </summary>
    	''' <param name="excelreportconfigid">excelreportconfigid.</param>
		Public Shared Function RetrieveByKey(excelreportconfigid As Integer, connectionStringName As String) As rp_ExcelReportConfig
			' The key is formatted into the criteria text; for example, 42 gives
			' ExcelReportConfigId = 42. Because it is an Integer, the text can only ever contain
			' digits and a sign.
			Dim rp_excelreportconfigList As List(Of rp_ExcelReportConfig) = Retrieve(String.Format("ExcelReportConfigId = {0}", excelreportconfigid), connectionStringName)
			' When no row matches, Nothing is returned rather than an exception being thrown, so
			' callers must test the result.
			If rp_excelreportconfigList.Count = 0 Then
				Return Nothing
			End If
			' Only the first element is returned. The key is expected to match at most one row.
			Return rp_excelreportconfigList(0)		
		End Function
		''' <summary>
		''' This is the key lookup against the default connection string.
		''' </summary>
		Public Shared Function RetrieveByKey(excelreportconfigid As Integer) As rp_ExcelReportConfig
			Return RetrieveByKey(excelreportconfigid, String.Empty)
		End Function
#End Region

#Region "Helper Functions"
		''' <summary>
    	''' Fills a list of rp_ExcelReportConfig objects from a IDataReader.
    	''' </summary>
    	''' <param name="dataReader">The IDataReader containing the data.</param>
		Private Shared Function BuildList(dataReader As IDataReader) As  List(Of rp_ExcelReportConfig)

			' One new object is created per row. A column is copied only when it is not DBNull, so
			' a NULL column leaves that property at whatever a freshly constructed
			' rp_ExcelReportConfig holds.
			Dim rp_excelreportconfigList As New List(Of rp_ExcelReportConfig)	
			Dim rp_excelreportconfig As rp_ExcelReportConfig
			' Read advances one row at a time and returns False after the last row, so an empty
			' result produces an empty list, not Nothing.
			Do While dataReader.Read()
				rp_excelreportconfig = New rp_ExcelReportConfig()								
				' CType converts the boxed column value. A column whose database type differs from
				' the property, such as a bigint read into an Integer, converts if the value fits
				' and throws if it does not.
				If Not IsDBNull(dataReader("ExcelReportConfigId"))  Then 
                    rp_excelreportconfig.ExcelReportConfigId = CType(dataReader("ExcelReportConfigId"), Integer)
                End If 
                If Not IsDBNull(dataReader("ReportId"))  Then 
                    rp_excelreportconfig.ReportId = CType(dataReader("ReportId"), Integer)
                End If 
                If Not IsDBNull(dataReader("Code"))  Then 
                    rp_excelreportconfig.Code = CType(dataReader("Code"), String)
                End If 
                If Not IsDBNull(dataReader("Description"))  Then 
                    rp_excelreportconfig.Description = CType(dataReader("Description"), String)
                End If 
                If Not IsDBNull(dataReader("SheetNumber"))  Then 
                    rp_excelreportconfig.SheetNumber = CType(dataReader("SheetNumber"), Integer)
                End If 
                If Not IsDBNull(dataReader("RowNumber"))  Then 
                    rp_excelreportconfig.RowNumber = CType(dataReader("RowNumber"), Integer)
                End If 
                If Not IsDBNull(dataReader("ColumnNumber"))  Then 
                    rp_excelreportconfig.ColumnNumber = CType(dataReader("ColumnNumber"), Integer)
                End If 
                If Not IsDBNull(dataReader("CalcSequence"))  Then 
                    rp_excelreportconfig.CalcSequence = CType(dataReader("CalcSequence"), Integer)
                End If 
                If Not IsDBNull(dataReader("Percentage"))  Then 
                    rp_excelreportconfig.Percentage = CType(dataReader("Percentage"), Decimal)
                End If 
                If Not IsDBNull(dataReader("CreatedBy"))  Then 
                    rp_excelreportconfig.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If 
                If Not IsDBNull(dataReader("CreatedOn"))  Then 
                    rp_excelreportconfig.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If 
                If Not IsDBNull(dataReader("LastModifiedBy"))  Then 
                    rp_excelreportconfig.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If 
                If Not IsDBNull(dataReader("LastModifiedOn"))  Then 
                    rp_excelreportconfig.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If 
                If Not IsDBNull(dataReader("spname"))  Then 
                    rp_excelreportconfig.spname = CType(dataReader("spname"), String)
                End If 
                If Not IsDBNull(dataReader("outputparamname"))  Then 
                    rp_excelreportconfig.outputparamname = CType(dataReader("outputparamname"), String)
                End If 
                If Not IsDBNull(dataReader("param1"))  Then 
                    rp_excelreportconfig.param1 = CType(dataReader("param1"), String)
                End If 
                If Not IsDBNull(dataReader("divFactor"))  Then 
                    rp_excelreportconfig.divFactor = CType(dataReader("divFactor"), Integer)
                End If 
                If Not IsDBNull(dataReader("isAbsolute"))  Then 
                    rp_excelreportconfig.isAbsolute = CType(dataReader("isAbsolute"), Boolean)
                End If 


				' Rows keep the reader's order. The query has no order by, so the database decides
				' that order.
				rp_excelreportconfigList.Add(rp_excelreportconfig)
			Loop
			Return rp_excelreportconfigList
		End Function		
		''' <summary>
    	''' Returns a list of rp_ExcelReportConfig objects from a DataTable.
    	''' </summary>
    	''' <param name="dt">The DataTable containing the data.</param>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of rp_ExcelReportConfig)
			' An empty table returns Nothing rather than an empty list, so callers must test for
			' Nothing before iterating.
			If dt.Rows.Count = 0 Then Return Nothing

			Dim rp_excelreportconfigList As New List(Of rp_ExcelReportConfig)
			With New rp_ExcelReportConfig
				Dim dr As DataRow
				' Properties are read from a throwaway instance. Every public property of
				' rp_ExcelReportConfig must have a column of the same name in dt, or dr(p.Name)
				' throws.
				Dim pi As System.Reflection.PropertyInfo() = .GetType().GetProperties()
				Dim i As Integer = 0
				Do While i < dt.Rows.Count
					dr = dt.Rows(i)

					Dim r As New rp_ExcelReportConfig()
					For Each p As System.Reflection.PropertyInfo In pi
						' A DBNull cell becomes Nothing on the new object.
						If dr(p.Name) Is DBNull.Value Then
						    p.SetValue(r, Nothing, Nothing)
						Else
						    ' The raw cell value is assigned without conversion, so the column's
						    ' data type must be assignable to the property's type. For example, an
						    ' Int32 column can fill an Integer? property.
						    p.SetValue(r, dr(p.Name), Nothing)
						End If
					Next

					rp_excelreportconfigList.Add(r)
					i += 1
				Loop
			End With
			Return rp_excelreportconfigList
		End Function

		''' <summary>
    	''' Returns a datatable from a list of rp_ExcelReportConfig objects.
    	''' </summary>
    	''' <param name="rp_excelreportconfigList">The list containing the data.</param>
		Public Shared Function ToDataTable(rp_excelreportconfigList As List(Of rp_ExcelReportConfig)) As DataTable
			' An empty list returns Nothing rather than an empty table. The schema comes from the
			' first element, so it cannot be built without one.
			If rp_excelreportconfigList.Count = 0 Then Return Nothing 

			Dim dr As DataRow
            ' Columns follow the runtime type of the first element. Every element is read with
            ' these same PropertyInfo objects, so all elements are expected to share that type.
            Dim pi As System.Reflection.PropertyInfo() = rp_excelreportconfigList(0).GetType.GetProperties()
			Dim dt As New DataTable()

            Dim i As Integer = 0
            Do While i < pi.Length
                Dim p As System.Reflection.PropertyInfo = pi(i)
                ' DataColumn does not accept Nullable types, so for a generic property the type
                ' argument is extracted from the type's name. Nullable(Of Integer) prints as
                ' System.Nullable`1[System.Int32]. The text from [ onward is [System.Int32], and
                ' removing the brackets leaves System.Int32, which Type.GetType resolves without
                ' throwing and ignoring case.
                If p.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
				End If
                i += 1
            Loop

			i = 0
			' Each element becomes one row, in list order, with one cell per property.
			Do While i <rp_excelreportconfigList.Count

                Dim rp_excelreportconfig As rp_ExcelReportConfig = rp_excelreportconfigList(i)
                dr = dt.NewRow()
                For Each p As System.Reflection.PropertyInfo In pi
                    ' Nothing is stored as DBNull.Value, which is how a DataTable represents an
                    ' empty cell. A Nothing ReportId therefore shows up as a null cell.
                    If p.GetValue(rp_excelreportconfig,Nothing) Is Nothing Then
                        dr(p.Name) = DBNull.Value
                    Else
                        dr(p.Name) = p.GetValue(rp_excelreportconfig,Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i += 1
            Loop

			Return dt
		End Function
#End Region	
	
	End Class
	
End Namespace
