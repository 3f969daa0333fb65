Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
	Public Class psd_SSAnalysisConfigDalc
		#Region "Insert"
		''' <summary>
		''' Inserts a record into the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to insert into the database.</param>
		''' <remarks>Uses the default connection string name found in the web.config file.</remarks>
		Public Shared Sub Insert(psd_ssanalysisconfig As psd_SSAnalysisConfig)
			Dim id As Integer = 0
			Insert(psd_ssanalysisconfig, CType(Nothing, DbTransaction), String.Empty, id)
		End Sub
		
		''' <summary>
		''' Inserts a record into the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to insert into the database.</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Sub Insert(psd_ssanalysisconfig As psd_SSAnalysisConfig, connectionStringName As String)
			Dim id As Integer = 0
			Insert(psd_ssanalysisconfig, CType(Nothing, DbTransaction), connectionStringName, id)
		End Sub
		
		''' <summary>
		''' Inserts a record into the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to insert into the database.</param>
		''' <param name="transaction">DbTransaction to use.</param>
		Public Shared Sub Insert(psd_ssanalysisconfig As psd_SSAnalysisConfig, transaction As DbTransaction)
			Dim id As Integer = 0
			Insert(psd_ssanalysisconfig, transaction, String.Empty, id)
		End Sub
		
		''' <summary>
		''' Inserts a record into the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to insert into the database.</param>
		''' <param name="SSAnalysisConfigId">The value of the inserted identity column.</param>
		''' <remarks>Uses the default connection string name found in the web.config file.</remarks>
		Public Shared Sub Insert(psd_ssanalysisconfig As psd_SSAnalysisConfig, ByRef SSAnalysisConfigId As Integer)
			Insert(psd_ssanalysisconfig, CType(Nothing, DbTransaction), String.Empty, SSAnalysisConfigId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to insert into the database.</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		''' <param name="SSAnalysisConfigId">The value of the inserted identity column.</param>
		Public Shared Sub Insert(psd_ssanalysisconfig As psd_SSAnalysisConfig, connectionStringName As String, ByRef SSAnalysisConfigId As Integer)
			Insert(psd_ssanalysisconfig, CType(Nothing, DbTransaction), connectionStringName, SSAnalysisConfigId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to insert into the database.</param>
		''' <param name="transaction">DbTransaction to use.</param>
		''' <param name="SSAnalysisConfigId">The value of the inserted identity column.</param>
		Public Shared Sub Insert(psd_ssanalysisconfig As psd_SSAnalysisConfig, transaction As DbTransaction, ByRef SSAnalysisConfigId As Integer)
			Insert(psd_ssanalysisconfig, transaction, String.Empty, SSAnalysisConfigId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to insert into the database.</param>
		''' <param name="transaction">DbTransaction to use.</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Sub Insert(psd_ssanalysisconfig As psd_SSAnalysisConfig, transaction As DbTransaction, connectionStringName As String)
			Dim id As Integer = 0
			Insert(psd_ssanalysisconfig, transaction, connectionStringName, id)
		End Sub
		
		''' <summary>
		''' Inserts a record into the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to insert into the database.</param>
		''' <param name="transaction">DbTransaction to use.</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		''' <param name="SSAnalysisConfigId">The value of the inserted identity column.</param>
		Public Shared Sub Insert(psd_ssanalysisconfig As psd_SSAnalysisConfig, transaction As DbTransaction, connectionStringName As String, ByRef SSAnalysisConfigId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder()
			sqlQuery.Append("insert into psd_SSAnalysisConfig(")
			sqlQuery.Append("[SheetNo], [HeadId], [HeadName], [FieldName], [ControlName], [RowNo], [ColNo], [ColSeq], [IsBold], [IsFormulaField], [Enabled], [ReadOnly], [Caption]")
			sqlQuery.Append(") values( ")
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("SheetNo"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("HeadId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("HeadName"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("FieldName"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ControlName"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("RowNo"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ColNo"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ColSeq"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsBold"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsFormulaField"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Enabled"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ReadOnly"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Caption"))
			sqlQuery.Append(")")
			sqlQuery.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			Dim valueSheetNo As Object
			
			If psd_ssanalysisconfig.SheetNo.HasValue Then
				valueSheetNo = psd_ssanalysisconfig.SheetNo
			Else
				valueSheetNo = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("SheetNo"), DbType.Int32, valueSheetNo)
			
			Dim valueHeadId As Object
			
			If psd_ssanalysisconfig.HeadId.HasValue Then
				valueHeadId = psd_ssanalysisconfig.HeadId
			Else
				valueHeadId = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("HeadId"), DbType.Int32, valueHeadId)
			
			Dim valueHeadName As Object
			
			If psd_ssanalysisconfig.HeadName IsNot Nothing Then
				valueHeadName = psd_ssanalysisconfig.HeadName
			Else
				valueHeadName = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("HeadName"), DbType.String, valueHeadName)
			
			Dim valueFieldName As Object
			
			If psd_ssanalysisconfig.FieldName IsNot Nothing Then
				valueFieldName = psd_ssanalysisconfig.FieldName
			Else
				valueFieldName = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("FieldName"), DbType.String, valueFieldName)
			
			Dim valueControlName As Object
			
			If psd_ssanalysisconfig.ControlName IsNot Nothing Then
				valueControlName = psd_ssanalysisconfig.ControlName
			Else
				valueControlName = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("ControlName"), DbType.String, valueControlName)
			
			Dim valueRowNo As Object
			
			If psd_ssanalysisconfig.RowNo.HasValue Then
				valueRowNo = psd_ssanalysisconfig.RowNo
			Else
				valueRowNo = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("RowNo"), DbType.Int32, valueRowNo)
			
			Dim valueColNo As Object
			
			If psd_ssanalysisconfig.ColNo.HasValue Then
				valueColNo = psd_ssanalysisconfig.ColNo
			Else
				valueColNo = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("ColNo"), DbType.Int32, valueColNo)
			
			Dim valueColSeq As Object
			
			If psd_ssanalysisconfig.ColSeq.HasValue Then
				valueColSeq = psd_ssanalysisconfig.ColSeq
			Else
				valueColSeq = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("ColSeq"), DbType.Int32, valueColSeq)
			
			Dim valueIsBold As Object
			
			If psd_ssanalysisconfig.IsBold.HasValue Then
				valueIsBold = psd_ssanalysisconfig.IsBold
			Else
				valueIsBold = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, valueIsBold)
			
			Dim valueIsFormulaField As Object
			
			If psd_ssanalysisconfig.IsFormulaField.HasValue Then
				valueIsFormulaField = psd_ssanalysisconfig.IsFormulaField
			Else
				valueIsFormulaField = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("IsFormulaField"), DbType.Int32, valueIsFormulaField)
			
			Dim valueEnabled As Object
			
			If psd_ssanalysisconfig.Enabled.HasValue Then
				valueEnabled = psd_ssanalysisconfig.Enabled
			Else
				valueEnabled = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("Enabled"), DbType.Int32, valueEnabled)
			
			Dim valueReadOnly As Object
			
			If psd_ssanalysisconfig.ReadOnly.HasValue Then
				valueReadOnly = psd_ssanalysisconfig.ReadOnly
			Else
				valueReadOnly = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("ReadOnly"), DbType.Int32, valueReadOnly)
			
			Dim valueCaption As Object
			
			If psd_ssanalysisconfig.Caption IsNot Nothing Then
				valueCaption = psd_ssanalysisconfig.Caption
			Else
				valueCaption = DBNull.Value
			End If
			
			db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, valueCaption)
			
			Try
				If transaction Is Nothing Then
					SSAnalysisConfigId = CType(db.ExecuteScalar(dbCommand), Integer)
				Else
					SSAnalysisConfigId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
				End If
			Catch ex As Exception
				Throw ex
			Finally
			
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
			
			End Try
		End Sub
		#End Region
		
		#Region "Update"
		''' <summary>
		''' Updates a record in the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to update.</param>
		''' <remarks>Uses the default connection string name found in the web.config file.</remarks>
		Public Shared Function Update(psd_ssanalysisconfig As psd_SSAnalysisConfig) As Integer
			Return Update(psd_ssanalysisconfig, Nothing, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to update.</param>
		''' <param name="transaction">The DbTransaction to use.</param>
		Public Shared Function Update(psd_ssanalysisconfig As psd_SSAnalysisConfig, transaction As DbTransaction) As Integer
			Return Update(psd_ssanalysisconfig, Nothing, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to update.</param>
		''' <param name="transaction">The DbTransaction to use.</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Function Update(psd_ssanalysisconfig As psd_SSAnalysisConfig, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(psd_ssanalysisconfig, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' Updates a record in the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to update.</param>
		''' <param name="criteria">read-only string</param>
		Public Shared Function Update(psd_ssanalysisconfig As psd_SSAnalysisConfig, criteria As String) As Integer
			Return Update(psd_ssanalysisconfig, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to update.</param>
		''' <param name="criteria">read-only string</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Function Update(psd_ssanalysisconfig As psd_SSAnalysisConfig, criteria As String, connectionStringName As String) As Integer
			Return Update(psd_ssanalysisconfig, criteria, Nothing, connectionStringName)
		End Function
		
		''' <summary>
		''' Updates a record in the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to update.</param>
		''' <param name="criteria">read-only string</param>
		''' <param name="transaction">The DbTransaction to use.</param>
		Public Shared Function Update(psd_ssanalysisconfig As psd_SSAnalysisConfig, criteria As String, transaction As DbTransaction) As Integer
			Return Update(psd_ssanalysisconfig, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the psd_SSAnalysisConfig table.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to update.</param>
		''' <param name="criteria">read-only string</param> 
		''' <param name="transaction">The DbTransaction to use.</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Function Update(psd_ssanalysisconfig As psd_SSAnalysisConfig, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder()
			If psd_ssanalysisconfig.SheetNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("SheetNo = {0}", db.BuildParameterName("SheetNo"))
			End If
		
			If psd_ssanalysisconfig.HeadId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("HeadId = {0}", db.BuildParameterName("HeadId"))
			End If
		
			If psd_ssanalysisconfig.HeadName IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("HeadName = {0}", db.BuildParameterName("HeadName"))
			End If
		
			If psd_ssanalysisconfig.FieldName IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("FieldName = {0}", db.BuildParameterName("FieldName"))
			End If
		
			If psd_ssanalysisconfig.ControlName IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("ControlName = {0}", db.BuildParameterName("ControlName"))
			End If
		
			If psd_ssanalysisconfig.RowNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("RowNo = {0}", db.BuildParameterName("RowNo"))
			End If
		
			If psd_ssanalysisconfig.ColNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("ColNo = {0}", db.BuildParameterName("ColNo"))
			End If
		
			If psd_ssanalysisconfig.ColSeq IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("ColSeq = {0}", db.BuildParameterName("ColSeq"))
			End If
		
			If psd_ssanalysisconfig.IsBold IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("IsBold = {0}", db.BuildParameterName("IsBold"))
			End If
		
			If psd_ssanalysisconfig.IsFormulaField IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("IsFormulaField = {0}", db.BuildParameterName("IsFormulaField"))
			End If
		
			If psd_ssanalysisconfig.Enabled IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("Enabled = {0}", db.BuildParameterName("Enabled"))
			End If
		
			If psd_ssanalysisconfig.ReadOnly IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("ReadOnly = {0}", db.BuildParameterName("ReadOnly"))
			End If
		
			If psd_ssanalysisconfig.Caption IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
				sqlQuery.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
			End If
		
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  SSAnalysisConfigId = {0}", db.BuildParameterName("SSAnalysisConfigId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
		
			sqlQuery.Insert(0, "update psd_SSAnalysisConfig set ")
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			If psd_ssanalysisconfig.SheetNo IsNot Nothing Then
				If psd_ssanalysisconfig.SheetNo.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("SheetNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("SheetNo"), DbType.Int32, psd_ssanalysisconfig.SheetNo)
				End If
			End If
		
			If psd_ssanalysisconfig.HeadId IsNot Nothing Then
				If psd_ssanalysisconfig.HeadId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("HeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("HeadId"), DbType.Int32, psd_ssanalysisconfig.HeadId)
				End If
			End If
		
			If psd_ssanalysisconfig.HeadName IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("HeadName"), DbType.String, psd_ssanalysisconfig.HeadName)
			End If
		
			If psd_ssanalysisconfig.FieldName IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("FieldName"), DbType.String, psd_ssanalysisconfig.FieldName)
			End If
		
			If psd_ssanalysisconfig.ControlName IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ControlName"), DbType.String, psd_ssanalysisconfig.ControlName)
			End If
		
			If psd_ssanalysisconfig.RowNo IsNot Nothing Then
				If psd_ssanalysisconfig.RowNo.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("RowNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("RowNo"), DbType.Int32, psd_ssanalysisconfig.RowNo)
				End If
			End If
		
			If psd_ssanalysisconfig.ColNo IsNot Nothing Then
				If psd_ssanalysisconfig.ColNo.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ColNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ColNo"), DbType.Int32, psd_ssanalysisconfig.ColNo)
				End If
			End If
		
			If psd_ssanalysisconfig.ColSeq IsNot Nothing Then
				If psd_ssanalysisconfig.ColSeq.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ColSeq"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ColSeq"), DbType.Int32, psd_ssanalysisconfig.ColSeq)
				End If
			End If
		
			If psd_ssanalysisconfig.IsBold IsNot Nothing Then
				If psd_ssanalysisconfig.IsBold.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, psd_ssanalysisconfig.IsBold)
				End If
			End If
		
			If psd_ssanalysisconfig.IsFormulaField IsNot Nothing Then
				If psd_ssanalysisconfig.IsFormulaField.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("IsFormulaField"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("IsFormulaField"), DbType.Int32, psd_ssanalysisconfig.IsFormulaField)
				End If
			End If
		
			If psd_ssanalysisconfig.Enabled IsNot Nothing Then
				If psd_ssanalysisconfig.Enabled.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Enabled"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Enabled"), DbType.Int32, psd_ssanalysisconfig.Enabled)
				End If
			End If
		
			If psd_ssanalysisconfig.ReadOnly IsNot Nothing Then
				If psd_ssanalysisconfig.ReadOnly.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ReadOnly"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ReadOnly"), DbType.Int32, psd_ssanalysisconfig.ReadOnly)
				End If
			End If
		
			If psd_ssanalysisconfig.Caption IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, psd_ssanalysisconfig.Caption)
			End If
		
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("SSAnalysisConfigId"), DbType.Int32, psd_ssanalysisconfig.SSAnalysisConfigId)
			End If
		
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
			
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
			
			End Try
		End Function
		#End Region
		
		#Region "Delete"
		''' <summary>
		''' Deletes a record from the psd_SSAnalysisConfig table by its primary key.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to delete.</param>
		''' <remarks>Uses the default connection string name found in the web.config file.</remarks>
		Public Shared Function Delete(psd_ssanalysisconfig As psd_SSAnalysisConfig) As Integer
			Return Delete(psd_ssanalysisconfig, Nothing, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes a record from the psd_SSAnalysisConfig table by its primary key.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to delete.</param>
		''' <param name="transaction">The DbTransaction to use.</param>
		Public Shared Function Delete(psd_ssanalysisconfig As psd_SSAnalysisConfig, transaction As DbTransaction) As Integer
			Return Delete(psd_ssanalysisconfig, Nothing, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes a record from the psd_SSAnalysisConfig table by its primary key.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to delete.</param>
		''' <param name="transaction">The DbTransaction to use.</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Function Delete(psd_ssanalysisconfig As psd_SSAnalysisConfig, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(psd_ssanalysisconfig, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' Deletes records from the psd_SSAnalysisConfig table that match the criteria.
		''' </summary>
		''' <param name="criteria">read-only string</param>
		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes records from the psd_SSAnalysisConfig table that match the criteria.
		''' </summary>
		''' <param name="criteria">read-only string</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		
		''' <summary>
		''' Deletes records from the psd_SSAnalysisConfig table that match the criteria.
		''' </summary>
		''' <param name="criteria">read-only string</param>
		''' <param name="transaction">The DbTransaction to use.</param>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes records from the psd_SSAnalysisConfig table by primary key or by criteria.
		''' </summary>
		''' <param name="psd_ssanalysisconfig">psd_SSAnalysisConfig to delete.</param>
		''' <param name="criteria">read-only string</param>
		''' <param name="transaction">The DbTransaction to use.</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Function Delete(psd_ssanalysisconfig As psd_SSAnalysisConfig, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder()
			sqlQuery.AppendFormat("delete from psd_SSAnalysisConfig")
		
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where SSAnalysisConfigId =  {0}", db.BuildParameterName("SSAnalysisConfigId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
		
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("SSAnalysisConfigId"), DbType.Int32, psd_ssanalysisconfig.SSAnalysisConfigId)
			End If
		
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
			
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
			
			End Try
		End Function
		#End Region
		
		#Region "Retrieve"
		''' <summary>
		''' Retrieves a record from the psd_SSAnalysisConfig table by its primary key.
		''' </summary>
		''' <param name="ssanalysisconfigid">Column SSAnalysisConfigId.</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Function RetrieveByKey(ssanalysisconfigid As Integer, connectionStringName As String) As psd_SSAnalysisConfig
			Dim items As List(Of psd_SSAnalysisConfig) = Retrieve(String.Format("SSAnalysisConfigId = {0}", ssanalysisconfigid), connectionStringName)
			If items.Count = 0 Then
				Return Nothing
			Else
				Return items(0)
			End If
		End Function
		
		''' <summary>
		''' Retrieves a record from the psd_SSAnalysisConfig table by its primary key.
		''' </summary>
		''' <param name="ssanalysisconfigid">Column SSAnalysisConfigId.</param>
		Public Shared Function RetrieveByKey(ssanalysisconfigid As Integer) As psd_SSAnalysisConfig
			Return RetrieveByKey(ssanalysisconfigid, String.Empty)
		End Function
		
		''' <summary>
		''' Retrieves the records from the psd_SSAnalysisConfig table that match the criteria.
		''' </summary>
		''' <param name="criteria">read-only string</param>
		''' <param name="connectionStringName">Name of the connection string to find in the web.config file.</param>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of psd_SSAnalysisConfig)
			Dim sqlQuery As String = "select * from psd_SSAnalysisConfig"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " + criteria
			End If
		
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As IDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function
		
		''' <summary>
		''' Retrieves all records from the psd_SSAnalysisConfig table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of psd_SSAnalysisConfig)
			Return Retrieve(String.Empty, String.Empty)
		End Function
		
		''' <summary>
		''' Retrieves the records from the psd_SSAnalysisConfig table that match the criteria.
		''' </summary>
		''' <param name="criteria">read-only string</param>
		Public Shared Function Retrieve(criteria As String) As List(Of psd_SSAnalysisConfig)
			Return Retrieve(criteria, String.Empty)
		End Function
		
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of psd_SSAnalysisConfig)
			Dim items As List(Of psd_SSAnalysisConfig) = New List(Of psd_SSAnalysisConfig)()
			While dataReader.Read()
				Dim newpsd_SSAnalysisConfig As New psd_SSAnalysisConfig()
				If Not IsDBNull(dataReader.Item("SSAnalysisConfigId")) Then newpsd_SSAnalysisConfig.SSAnalysisConfigId = CType(dataReader.Item("SSAnalysisConfigId"), Integer)
				If Not IsDBNull(dataReader.Item("SheetNo")) Then newpsd_SSAnalysisConfig.SheetNo = CType(dataReader.Item("SheetNo"), Integer)
				If Not IsDBNull(dataReader.Item("HeadId")) Then newpsd_SSAnalysisConfig.HeadId = CType(dataReader.Item("HeadId"), Integer)
				If Not IsDBNull(dataReader.Item("HeadName")) Then newpsd_SSAnalysisConfig.HeadName = CType(dataReader.Item("HeadName"), String)
				If Not IsDBNull(dataReader.Item("FieldName")) Then newpsd_SSAnalysisConfig.FieldName = CType(dataReader.Item("FieldName"), String)
				If Not IsDBNull(dataReader.Item("ControlName")) Then newpsd_SSAnalysisConfig.ControlName = CType(dataReader.Item("ControlName"), String)
				If Not IsDBNull(dataReader.Item("RowNo")) Then newpsd_SSAnalysisConfig.RowNo = CType(dataReader.Item("RowNo"), Integer)
				If Not IsDBNull(dataReader.Item("ColNo")) Then newpsd_SSAnalysisConfig.ColNo = CType(dataReader.Item("ColNo"), Integer)
				If Not IsDBNull(dataReader.Item("ColSeq")) Then newpsd_SSAnalysisConfig.ColSeq = CType(dataReader.Item("ColSeq"), Integer)
				If Not IsDBNull(dataReader.Item("IsBold")) Then newpsd_SSAnalysisConfig.IsBold = CType(dataReader.Item("IsBold"), Integer)
				If Not IsDBNull(dataReader.Item("IsFormulaField")) Then newpsd_SSAnalysisConfig.IsFormulaField = CType(dataReader.Item("IsFormulaField"), Integer)
				If Not IsDBNull(dataReader.Item("Enabled")) Then newpsd_SSAnalysisConfig.Enabled = CType(dataReader.Item("Enabled"), Integer)
				If Not IsDBNull(dataReader.Item("ReadOnly")) Then newpsd_SSAnalysisConfig.ReadOnly = CType(dataReader.Item("ReadOnly"), Integer)
				If Not IsDBNull(dataReader.Item("Caption")) Then newpsd_SSAnalysisConfig.Caption = CType(dataReader.Item("Caption"), String)
				items.Add(newpsd_SSAnalysisConfig)
			End While
			Return items
		End Function
		
		#End Region
		
		#Region "ToList/ToDataTable"
		''' <summary>
		''' Builds a List of psd_SSAnalysisConfig objects from the datatable.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of psd_SSAnalysisConfig)
			If dt.Rows.Count = 0 Then Return Nothing
			Dim psd_ssanalysisconfigList As List(Of psd_SSAnalysisConfig) = New List(Of psd_SSAnalysisConfig)()
			Dim configItem As psd_SSAnalysisConfig = New psd_SSAnalysisConfig()
			Dim properties() As System.Reflection.PropertyInfo = configItem.[GetType]().GetProperties()
			
			For i As Integer = 0 To dt.Rows.Count - 1 Step 1
				Dim dr As DataRow = dt.Rows(i)
				configItem = New psd_SSAnalysisConfig()
				
				For Each info As System.Reflection.PropertyInfo In properties
					If dr(info.Name) Is DBNull.Value Then
						info.SetValue(configItem, Nothing, Nothing)
					Else
						info.SetValue(configItem, dr(info.Name), Nothing)
					End If
				Next
				
				psd_ssanalysisconfigList.Add(configItem)
			Next
			
			configItem = Nothing
			properties = Nothing
			
			Return psd_ssanalysisconfigList
		End Function
		
		''' <summary>
		''' Builds a DataTable from a list of psd_SSAnalysisConfig objects.
		''' </summary>
		Public Shared Function ToDataTable(psd_ssanalysisconfigList As List(Of psd_SSAnalysisConfig)) As DataTable
			If psd_ssanalysisconfigList.Count = 0 Then Return Nothing
			
			Dim properties() As System.Reflection.PropertyInfo = psd_ssanalysisconfigList(0).[GetType]().GetProperties()
			Dim dt As DataTable = New DataTable()
			Dim i As Integer = 0
			
			While i < properties.Length
				Dim info As System.Reflection.PropertyInfo = properties(i)
				
				If info.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
				End If
				
				i += 1
			End While
			
			i = 0
			Dim dr As DataRow
			
			While i < psd_ssanalysisconfigList.Count
				Dim configItem As psd_SSAnalysisConfig = psd_ssanalysisconfigList(i)
				dr = dt.NewRow()
				
				For Each info As System.Reflection.PropertyInfo In properties
					If info.GetValue(configItem, Nothing) Is Nothing Then
						dr(info.Name) = DBNull.Value
					Else
						dr(info.Name) = info.GetValue(configItem, Nothing)
					End If
				Next
				
				dt.Rows.Add(dr)
				i += 1
			End While
			
			dr = Nothing
			properties = Nothing
			Return dt
		End Function
		#End Region
		
	End Class
End Namespace
