Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer

Public Class rp_ReportGrpNotesMappingDalc


#Region " Insert Method "
	''' <summary>
	''' Inserts a record into the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be inserted.</param>	
	Public shared Sub Insert(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping)
		Insert(rp_reportgrpnotesmapping, Nothing, String.Empty, 0)
	End Sub


    Public Shared Sub Insert(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, connectionStringName As [String])
        Insert(rp_reportgrpnotesmapping, Nothing, connectionStringName, 0)

    End Sub




	''' <summary>
	''' Inserts a record into the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be inserted.</param>
	''' <param name="ReportGrpNotesMappingId">This will be filled with the newly inserted identity column value.</param>
    Public Shared Sub Insert(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, ByRef ReportGrpNotesMappingId As Integer)
		Insert(rp_reportgrpnotesmapping, Nothing, String.Empty, ReportGrpNotesMappingId)
	End Sub


    Public Shared Sub Insert(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, connectionStringName As [String], ByRef ReportGrpNotesMappingId As Integer)
        Insert(rp_reportgrpnotesmapping, Nothing, connectionStringName, ReportGrpNotesMappingId)
    End Sub


	''' <summary>
	''' Inserts a record into the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be inserted.</param>
	''' <param name="ReportGrpNotesMappingId">This will be filled with the newly inserted identity column value.</param>
	''' <param name="transaction">Transaction object to be used in insert. This object should not be null.</param>
	Public Shared Sub Insert(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, transaction As DbTransaction, ByRef ReportGrpNotesMappingId As Integer)
		Insert(rp_reportgrpnotesmapping, transaction, String.Empty, ReportGrpNotesMappingId)
	End Sub

	''' <summary>
	''' Inserts a record into the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be inserted.</param>	
	''' <param name="transaction">Transaction object to be used in insert. This object should not be null.</param>	
	Public Shared Sub Insert(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, transaction As DbTransaction, connectionStringName As [String])
		Insert(rp_reportgrpnotesmapping, transaction, connectionStringName, 0)
	End Sub

	''' <summary>
	''' Inserts a record into the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be inserted.</param>
	''' <param name="transaction">Transaction object to be used in insert. This object should not be null.</param>	
	Public Shared Sub Insert(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, transaction As DbTransaction)
		Insert(rp_reportgrpnotesmapping, transaction, String.Empty, 0)
	End Sub

	''' <summary>
	''' Inserts a record into the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be inserted.</param>
	''' <param name="transaction">Transaction object to be used in insert. This object should not be null.</param>
	''' <param name="ReportGrpNotesMappingId">This will be filled with the newly inserted identity column value.</param>
	''' <param name="connectionStringName">Web.config Connection String name to which insert should be done.</param>
	Public Shared Sub Insert(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, transaction As DbTransaction, connectionStringName As [String], ByRef ReportGrpNotesMappingId As Integer)
		'Create Instance of Database class
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		Dim sqlCommand As New StringBuilder()

		sqlCommand.Append("insert into rp_ReportGrpNotesMapping(")
		sqlCommand.Append("[ExcelReportConfigId], [NotesId], [GroupId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

		sqlCommand.Append(") values( ")
		sqlCommand.AppendFormat("{0}", db.BuildParameterName("ExcelReportConfigId"))
		sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NotesId"))
		sqlCommand.AppendFormat(",{0}", db.BuildParameterName("GroupId"))
		sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
		sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
		
        Dim paramValue As Object
        If rp_reportgrpnotesmapping.ExcelReportConfigId.HasValue Then
            paramValue = rp_reportgrpnotesmapping.ExcelReportConfigId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ExcelReportConfigId"), DbType.Int32, paramValue)

        If rp_reportgrpnotesmapping.NotesId.HasValue Then
            paramValue = rp_reportgrpnotesmapping.NotesId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("NotesId"), DbType.Int32, paramValue)

        If rp_reportgrpnotesmapping.GroupId.HasValue Then
            paramValue = rp_reportgrpnotesmapping.GroupId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, paramValue)

        If rp_reportgrpnotesmapping.CreatedBy.HasValue Then
            paramValue = rp_reportgrpnotesmapping.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If rp_reportgrpnotesmapping.CreatedOn.HasValue AndAlso rp_reportgrpnotesmapping.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = rp_reportgrpnotesmapping.CreatedOn
        Else
            paramValue = DBNull.Value
         End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If rp_reportgrpnotesmapping.LastModifiedBy.HasValue Then
            paramValue = rp_reportgrpnotesmapping.LastModifiedBy
        Else
            paramValue = DBNull.Value
         End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If rp_reportgrpnotesmapping.LastModifiedOn.HasValue AndAlso rp_reportgrpnotesmapping.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = rp_reportgrpnotesmapping.LastModifiedOn
        Else
            paramValue = DBNull.Value
         End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


		' execute the query
		Try
            If transaction Is Nothing Then
                ReportGrpNotesMappingId = CType(db.ExecuteScalar(dbCommand), Integer)
            Else
                ReportGrpNotesMappingId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
            End If
        Catch ex As Exception
            Throw (ex)
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub
#End Region

#Region " Update Method "

	''' <summary>
	''' Updates a record in the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be updated.</param>	
	Public Shared Function Update(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping) As Integer
		Dim affectedRows As Integer = Update(rp_reportgrpnotesmapping, Nothing, Nothing, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' Updates a record in the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be updated.</param>
	''' <param name="transaction">Transaction object to be used in update. This object should not be null.</param>	
	Public Shared Function Update(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Update(rp_reportgrpnotesmapping, Nothing, transaction, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' Updates a record in the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be updated.</param>
	''' <param name="transaction">Transaction object to be used in update. This object should not be null.</param>	
	''' <param name="connectionStringName">Web.config connectionString name to be used in update.</param>	
	Public Shared Function Update(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, transaction As DbTransaction, connectionStringName As [String]) As Integer
		Dim affectedRows As Integer = Update(rp_reportgrpnotesmapping, Nothing, transaction, connectionStringName)

		Return affectedRows
	End Function

	''' <summary>
	''' Updates records in the rp_ReportGrpNotesMapping table based on a WHERE Clause.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be updated.</param>
	''' <param name="criteria">An SQL where clause indicating which records to update.</param>
	Public Shared Function Update(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, criteria As String) As Integer
		Dim affectedRows As Integer = Update(rp_reportgrpnotesmapping, criteria, Nothing, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' Updates a record in the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be updated.</param>	
	''' <param name="connectionStringName">Web.config connectionString name to be used in update.</param>	
	''' <param name="criteria">An SQL where clause indicating which records to update.</param>	
	Public Shared Function Update(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, criteria As String, connectionStringName As [String]) As Integer
		Dim affectedRows As Integer = Update(rp_reportgrpnotesmapping, criteria, Nothing, connectionStringName)

		Return affectedRows
	End Function

	''' <summary>
	''' Updates records in the rp_ReportGrpNotesMapping table based on a WHERE Clause.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be updated.</param>
	''' <param name="criteria">An SQL where clause indicating which records to update.</param>
	''' <param name="transaction">Transaction object to be used in update. This object should not be null.</param>
	Public Shared Function Update(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, criteria As String, transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Update(rp_reportgrpnotesmapping, criteria, transaction, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' Updates records in the rp_ReportGrpNotesMapping table based on a WHERE Clause.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be updated.</param>
	''' <param name="criteria">An SQL where clause indicating which records to update.</param>
	''' <param name="transaction">Transaction object to be used in update. This object should not be null.</param>
	''' <param name="connectionStringName">Web.config connectionString name to be used in update.</param>
	Public Shared Function Update(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, criteria As String, transaction As DbTransaction, connectionStringName As [String]) As Integer
		'Create Instance of Database class
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder()

        If rp_reportgrpnotesmapping.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If rp_reportgrpnotesmapping.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If rp_reportgrpnotesmapping.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If rp_reportgrpnotesmapping.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
		If sqlCommand.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat("  where  ExcelReportConfigId = {0}", db.BuildParameterName("ExcelReportConfigId"))
			sqlCommand.AppendFormat("  and  NotesId = {0}", db.BuildParameterName("NotesId"))
			sqlCommand.AppendFormat("  and  GroupId = {0}", db.BuildParameterName("GroupId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If

		sqlCommand.Insert(0, "update rp_ReportGrpNotesMapping set ")

		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If rp_reportgrpnotesmapping.CreatedBy IsNot Nothing Then
            If rp_reportgrpnotesmapping.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_reportgrpnotesmapping.CreatedBy)
            End If
        End If
        If rp_reportgrpnotesmapping.CreatedOn IsNot Nothing Then
            If rp_reportgrpnotesmapping.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_reportgrpnotesmapping.CreatedOn)
            End If
        End If
        If rp_reportgrpnotesmapping.LastModifiedBy IsNot Nothing Then
            If rp_reportgrpnotesmapping.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_reportgrpnotesmapping.LastModifiedBy)
            End If
        End If
        If rp_reportgrpnotesmapping.LastModifiedOn IsNot Nothing Then
            If rp_reportgrpnotesmapping.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_reportgrpnotesmapping.LastModifiedOn)
            End If
        End If

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ExcelReportConfigId"), DbType.Int32, rp_reportgrpnotesmapping.ExcelReportConfigId)
			db.AddInParameter(dbCommand, db.BuildParameterName("NotesId"), DbType.Int32, rp_reportgrpnotesmapping.NotesId)
			db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, rp_reportgrpnotesmapping.GroupId)
		End If

		Dim affectedRows As Integer

		' execute the query
		Try
			If transaction Is Nothing Then
				affectedRows = db.ExecuteNonQuery(dbCommand)
			Else
				affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
			End If
        Catch ex As Exception
            Throw (ex)
        Finally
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

#End Region

#Region " Delete Methods "

	''' <summary>
	''' Deletes a record from the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be deleted.</param>	
	Public Shared Function Delete(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping) As Integer
		Dim affectedRows As Integer = Delete(rp_reportgrpnotesmapping, Nothing, Nothing, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' Deletes a record from the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be deleted.</param>
	''' <param name="transaction">Transaction object to be used in delete. This object should not be null.</param>	
	Public Shared Function Delete(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Delete(rp_reportgrpnotesmapping, Nothing, transaction, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' Deletes a record from the rp_ReportGrpNotesMapping table.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">rp_ReportGrpNotesMapping object to be deleted.</param>
	''' <param name="transaction">Transaction object to be used in delete. This object should not be null.</param>
	''' <param name="connectionStringName">Web.config Connection String name to which delete should be applied.</param>	
	Public Shared Function Delete(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, transaction As DbTransaction, connectionStringName As [String]) As Integer
		Dim affectedRows As Integer = Delete(rp_reportgrpnotesmapping, Nothing, transaction, connectionStringName)

		Return affectedRows
	End Function

	''' <summary>
	''' Deletes record(s) from the rp_ReportGrpNotesMapping table based on a WHERE Clause.
	''' </summary>
	''' <param name="criteria">An SQL where clause indicating which records to delete.</param>
	Public Shared Function Delete(criteria As [String]) As Integer
		Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' Deletes record(s) from the rp_ReportGrpNotesMapping table based on a WHERE Clause.
	''' </summary>
	''' <param name="criteria">An SQL where clause indicating which records to delete.</param>
	''' <param name="connectionStringName">Web.config connectionString name to be used in delete.</param>	
	Public Shared Function Delete(criteria As [String], connectionStringName As [String]) As Integer
		Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

		Return affectedRows
	End Function

	''' <summary>
	''' Deletes record(s) from the rp_ReportGrpNotesMapping table based on a WHERE Clause.
	''' </summary>
	''' <param name="criteria">An SQL where clause indicating which records to delete.</param>
	''' <param name="transaction">Transaction object to be used in delete. This object should not be null.</param>
	Public Shared Function Delete(criteria As [String], transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)

		Return affectedRows
	End Function

	''' <summary>
	''' Deletes record(s) from the rp_ReportGrpNotesMapping table based on a WHERE Clause.
	''' </summary>
	''' <param name="rp_reportgrpnotesmapping">The Business Entity whose record should be deleted</param>
	''' <param name="criteria">An SQL where clause indicating which records to delete.</param>
	''' <param name="transaction">Transaction object to be used in delete. This object should not be null.</param>
	''' <param name="connectionStringName">Web.config connectionString name to be used in delete.</param>
	Public Shared Function Delete(rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping, criteria As [String], transaction As DbTransaction, connectionStringName As [String]) As Integer
		'Create Instance of Database class
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder

		sqlCommand.AppendFormat("delete from rp_ReportGrpNotesMapping")

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where ExcelReportConfigId =  {0} and NotesId =  {1} and GroupId =  {2}", db.BuildParameterName("ExcelReportConfigId"), db.BuildParameterName("NotesId"), db.BuildParameterName("GroupId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ExcelReportConfigId"), DbType.Int32, rp_reportgrpnotesmapping.ExcelReportConfigId)
            db.AddInParameter(dbCommand, db.BuildParameterName("NotesId"), DbType.Int32, rp_reportgrpnotesmapping.NotesId)
            db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, rp_reportgrpnotesmapping.GroupId)
        End If

		Dim affectedRows As Integer

		' execute the query
		Try
			If transaction Is Nothing Then
				affectedRows = db.ExecuteNonQuery(dbCommand)
			Else
				affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
			End If
        Catch ex As Exception
            Throw (ex)
        Finally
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

#End Region

#Region " Retrieve Methods "


	''' <summary>
	''' Retrieves a recordset from the rp_ReportGrpNotesMapping table based on a WHERE Clause.		
	''' </summary>
	''' <param name="criteria">An SQL where clause indicating which record to retrieve.</param>
	''' <param name="connectionStringName">Web.config connectionString name to be used in retrieval.</param>	
	Public Shared Function Retrieve(criteria As String, connectionStringName As [String]) As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping)
		Dim db As Database

		Dim sqlCommand As String = "select * from rp_ReportGrpNotesMapping"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlCommand = sqlCommand & " where " & criteria
		End If

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As IDataReader = Nothing

		Try
			dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

			Dim rp_reportgrpnotesmappingList As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping) = BuildList(dataReader)
			Return rp_reportgrpnotesmappingList
		Catch ex As Exception
			Throw ex
		Finally
			If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Retrieves a recordset from the rp_ReportGrpNotesMapping table.		
	''' </summary>
	Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping)
		Dim rp_reportgrpnotesmappingList As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping) = Retrieve(String.Empty, String.Empty)

		Return rp_reportgrpnotesmappingList
	End Function

	''' <summary>
	''' Retrieves a recordset from the rp_ReportGrpNotesMapping table based on a WHERE Clause.		
	''' </summary>
	''' <param name="criteria">An SQL where clause indicating which record to retrieve.</param>
	Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping)
		Dim rp_reportgrpnotesmappingList As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping) = Retrieve(criteria, String.Empty)

		Return rp_reportgrpnotesmappingList
	End Function


	''' <summary>
	''' Retrieves an instance of the rp_ReportGrpNotesMapping Class based on its primary key.
	''' Returns nothing if not found.
	''' </summary>
	Public Shared Function RetrieveByKey(excelreportconfigid As Integer, notesid As Integer, groupid As Integer, connectionStringName As [String]) As Pelravia.Bank.Model.rp_ReportGrpNotesMapping
        Dim criteria As [String] = [String].Format("ExcelReportConfigId = {0} and NotesId = {1} and GroupId = {2}", excelreportconfigid, notesid, groupid, connectionStringName)
		Dim rp_reportgrpnotesmappingList As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping) = Retrieve(criteria, connectionStringName)

		If rp_reportgrpnotesmappingList.Count = 0 Then
			Return Nothing
		End If

		Return rp_reportgrpnotesmappingList(0)
	End Function

	''' <summary>
	''' Retrieves an instance of the rp_ReportGrpNotesMapping Class based on its primary key.
	''' </summary>
	Public Shared Function RetrieveByKey(excelreportconfigid As Integer, notesid As Integer, groupid As Integer) As Pelravia.Bank.Model.rp_ReportGrpNotesMapping
		Dim rp_reportgrpnotesmapping As Pelravia.Bank.Model.rp_ReportGrpNotesMapping = RetrieveByKey(excelreportconfigid, notesid, groupid, String.Empty)

		Return rp_reportgrpnotesmapping
	End Function


#End Region

#Region " BuildList "

	''' <summary>
	''' Builds a Collection of rp_ReportGrpNotesMapping objects.
	''' </summary>
	Private Shared Function BuildList(dataReader As IDataReader) As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping)
		Dim rp_reportgrpnotesmappingList As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping) = New List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping)

        Do While dataReader.Read()
            Dim rp_reportgrpnotesmapping As New Pelravia.Bank.Model.rp_ReportGrpNotesMapping()

            If (dataReader("ReportGrpNotesMappingId") IsNot DBNull.Value) Then
                rp_reportgrpnotesmapping.ReportGrpNotesMappingId = CType(dataReader("ReportGrpNotesMappingId"),Int32) 
            End If
            If (dataReader("ExcelReportConfigId") IsNot DBNull.Value) Then
                rp_reportgrpnotesmapping.ExcelReportConfigId = CType(dataReader("ExcelReportConfigId"),Int32) 
            End If
            If (dataReader("NotesId") IsNot DBNull.Value) Then
                rp_reportgrpnotesmapping.NotesId = CType(dataReader("NotesId"),Int32) 
            End If
            If (dataReader("GroupId") IsNot DBNull.Value) Then
                rp_reportgrpnotesmapping.GroupId = CType(dataReader("GroupId"),Int32) 
            End If
            If (dataReader("CreatedBy") IsNot DBNull.Value) Then
                rp_reportgrpnotesmapping.CreatedBy = CType(dataReader("CreatedBy"),Int32) 
            End If
            If (dataReader("CreatedOn") IsNot DBNull.Value) Then
                rp_reportgrpnotesmapping.CreatedOn = CType(dataReader("CreatedOn"),DateTime) 
            End If
            If (dataReader("LastModifiedBy") IsNot DBNull.Value) Then
                rp_reportgrpnotesmapping.LastModifiedBy = CType(dataReader("LastModifiedBy"),Int32) 
            End If
            If (dataReader("LastModifiedOn") IsNot DBNull.Value) Then
                rp_reportgrpnotesmapping.LastModifiedOn = CType(dataReader("LastModifiedOn"),DateTime) 
            End If

            rp_reportgrpnotesmappingList.Add(rp_reportgrpnotesmapping)
        Loop

        Return rp_reportgrpnotesmappingList
    End Function
#End Region

#Region " To List of Objects "

    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of rp_ReportGrpNotesMapping)
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim rp_reportgrpnotesmappingList As List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping) = New List(Of Pelravia.Bank.Model.rp_ReportGrpNotesMapping)
            Dim rp_reportgrpnotesmapping As New Pelravia.Bank.Model.rp_ReportGrpNotesMapping()
            Dim properties() As PropertyInfo = rp_reportgrpnotesmapping.[GetType]().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                rp_reportgrpnotesmapping = New Pelravia.Bank.Model.rp_ReportGrpNotesMapping()
                For Each info As PropertyInfo In properties
                    If (dr(info.Name) Is DBNull.Value) Then
                        info.SetValue(rp_reportgrpnotesmapping, Nothing, Nothing)
                    Else
                        info.SetValue(rp_reportgrpnotesmapping, dr(info.Name), Nothing)
                    End If
                Next
                rp_reportgrpnotesmappingList.Add(rp_reportgrpnotesmapping)
            Next
            rp_reportgrpnotesmapping = Nothing
            properties = Nothing


            Return rp_reportgrpnotesmappingList
        End If

    End Function
#End Region

#Region " To Data Table "

    Public Shared Function ToDataTable(rp_reportgrpnotesmappingList As List(Of rp_ReportGrpNotesMapping)) As DataTable

        If rp_reportgrpnotesmappingList.Count = 0 Then
            Return Nothing
        Else
            Dim dr As DataRow
            Dim properties() As PropertyInfo = rp_reportgrpnotesmappingList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            For i As Integer = 0 To properties.Length - 1
                Dim info As PropertyInfo = CType(properties(i), PropertyInfo)
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
            Next
            For i As Integer = 0 To rp_reportgrpnotesmappingList.Count - 1
                Dim rp_reportgrpnotesmapping As rp_ReportGrpNotesMapping = CType(rp_reportgrpnotesmappingList(i), rp_ReportGrpNotesMapping)
                dr = dt.NewRow()
                For Each info As PropertyInfo In properties
                    If info.GetValue(rp_reportgrpnotesmapping, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(rp_reportgrpnotesmapping, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt
        End If

    End Function

#End Region

End Class

End Namespace
