#Region " Namespace Imports "

Imports System
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Maps rows of the b_PassBookPrintSettings table to and from the model type of the same name,
	''' with insert, update, delete and read operations plus reflection-based conversions between
	''' model lists and DataTables. Each public overload fills in defaults and forwards to one
	''' full-parameter worker per operation. The worker picks a Database through DatabaseFactory,
	''' builds parameterised SQL whose placeholders come from BuildParameterName, and runs it either
	''' on its own or inside the caller's DbTransaction. Reads run a text query, and BuildList turns
	''' the reader into model objects by column name. When no transaction is given, the worker
	''' closes the command's connection in Finally; a transaction's connection is left open for the
	''' caller.
	''' </summary>
	Public Class b_PassBookPrintSettingsDalc

#Region "Insert Method"
   
        ''' <summary>
        ''' Overloads without a ByRef id send a local variable to the worker, so the generated key
        ''' is discarded; they differ only in the transaction and connection name they pass on.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings)
            ' Assigning Nothing to an Integer gives 0; the worker overwrites it with the new
            ' identity.
            Dim PassBookPrintSettingId As Integer = Nothing
            Insert(b_passbookprintsettings, Nothing, String.Empty, PassBookPrintSettingId)
        End Sub

         ''' <summary>
         ''' A non-empty connectionStringName picks that configured database; empty or Nothing falls
         ''' back to ConfigManager.ConnectionStringName inside the worker.
         ''' </summary>
         Public Shared Sub Insert(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal connectionStringName As String)
            Dim PassBookPrintSettingId As Integer = Nothing
            Insert(b_passbookprintsettings, Nothing, connectionStringName, PassBookPrintSettingId)
        End Sub

        ''' <summary>
        ''' The caller's variable receives the identity value generated for the inserted row.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByRef PassBookPrintSettingId As Integer)
            Insert(b_passbookprintsettings, Nothing, String.Empty, PassBookPrintSettingId)
        End Sub

        Public Shared Sub Insert(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal connectionStringName As String, ByRef PassBookPrintSettingId As Integer)
            Insert(b_passbookprintsettings, Nothing, connectionStringName, PassBookPrintSettingId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction on the default connection and returns the new key
        ''' through PassBookPrintSettingId.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal transaction As Common.DbTransaction, ByRef PassBookPrintSettingId As Integer)
            Insert(b_passbookprintsettings, transaction, String.Empty, PassBookPrintSettingId)
        End Sub

        Public Shared Sub Insert(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String)
            Dim PassBookPrintSettingId As Integer = Nothing
            Insert(b_passbookprintsettings, transaction, connectionStringName, PassBookPrintSettingId)
        End Sub

        Public Shared Sub Insert(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal transaction As Common.DbTransaction)
            Dim PassBookPrintSettingId As Integer = Nothing
            Insert(b_passbookprintsettings, transaction, String.Empty, PassBookPrintSettingId)
        End Sub

        ''' <summary>
        ''' Worker for all Insert overloads. Builds one INSERT over fifteen columns, leaving out
        ''' PassBookPrintSettingId, and follows it with a SELECT in the same batch. ExecuteScalar
        ''' then returns the generated identity, which is converted with CInt into the ByRef
        ''' argument. Every placeholder always gets a parameter, so a property that is Nothing is
        ''' written as NULL, not skipped.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String, ByRef PassBookPrintSettingId As Integer)

            Dim db As Database
                ' The fallback to ConfigManager.ConnectionStringName happens for both Nothing and
                ' an empty string.
                If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

            Dim dbCommand As Common.DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder()

            ' The column list and the placeholder list below must stay in the same order, because
            ' the VALUES list pairs them by position while the parameters bind by name.
            sqlQuery.Append("insert into b_PassBookPrintSettings(")
             sqlQuery.Append("[PassBookFormatId], [PassBookPrintItemId], [RowNo], [Width], [ColumnNo], [IsVisible], [Caption], [CaptionWidth], [CaptionRowNo], [CaptionColumnNo], [CaptionIsVisible], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		    sqlQuery.Append(") values( ")			
             ' BuildParameterName adds the provider's parameter prefix. Calling it here and again
             ' in AddInParameter with the same bare name keeps the placeholder and the parameter
             ' matching.
             sqlQuery.AppendFormat("{0}", db.BuildParameterName("PassBookFormatId"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PassBookPrintItemId"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("RowNo"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Width"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ColumnNo"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("IsVisible"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Caption"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CaptionWidth"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CaptionRowNo"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CaptionColumnNo"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CaptionIsVisible"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
             sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		    sqlQuery.Append(")")
            ' scope_identity() returns the identity created in the current scope, which is this
            ' batch. Its result is numeric, so CInt is needed to store it in an Integer.
            sqlQuery.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' objectValue is reused for every column. Each block assigns it before AddInParameter,
            ' so no value carries over from one column to the next.
            Dim objectValue As Object
			' A Nothing nullable property becomes DBNull.Value. The column is then stored as NULL
			' and the placeholder still has a bound parameter.
			If b_passbookprintsettings.PassBookFormatId IsNot Nothing Then
                objectValue = b_passbookprintsettings.PassBookFormatId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassBookFormatId"), DbType.Int32, objectValue)

			If b_passbookprintsettings.PassBookPrintItemId IsNot Nothing Then
                objectValue = b_passbookprintsettings.PassBookPrintItemId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassBookPrintItemId"), DbType.Int32, objectValue)

			If b_passbookprintsettings.RowNo IsNot Nothing Then
                objectValue = b_passbookprintsettings.RowNo
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("RowNo"), DbType.Int32, objectValue)

			If b_passbookprintsettings.Width IsNot Nothing Then
                objectValue = b_passbookprintsettings.Width
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Width"), DbType.Int32, objectValue)

			If b_passbookprintsettings.ColumnNo IsNot Nothing Then
                objectValue = b_passbookprintsettings.ColumnNo
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ColumnNo"), DbType.Int32, objectValue)

			If b_passbookprintsettings.IsVisible IsNot Nothing Then
                objectValue = b_passbookprintsettings.IsVisible
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsVisible"), DbType.Boolean, objectValue)

			If b_passbookprintsettings.Caption IsNot Nothing Then
                objectValue = b_passbookprintsettings.Caption
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, objectValue)

			If b_passbookprintsettings.CaptionWidth IsNot Nothing Then
                objectValue = b_passbookprintsettings.CaptionWidth
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CaptionWidth"), DbType.Int32, objectValue)

			If b_passbookprintsettings.CaptionRowNo IsNot Nothing Then
                objectValue = b_passbookprintsettings.CaptionRowNo
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CaptionRowNo"), DbType.Int32, objectValue)

			If b_passbookprintsettings.CaptionColumnNo IsNot Nothing Then
                objectValue = b_passbookprintsettings.CaptionColumnNo
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CaptionColumnNo"), DbType.Int32, objectValue)

			If b_passbookprintsettings.CaptionIsVisible IsNot Nothing Then
                objectValue = b_passbookprintsettings.CaptionIsVisible
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CaptionIsVisible"), DbType.Boolean, objectValue)

			If b_passbookprintsettings.CreatedBy IsNot Nothing Then
                objectValue = b_passbookprintsettings.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

			' Dates are also written as NULL when they equal DateTime.MinValue, so CreatedOn =
			' DateTime.MinValue inserts NULL. Integer fields get no Int32.MinValue check here,
			' unlike Update, so that value is inserted as it is.
			If b_passbookprintsettings.CreatedOn IsNot Nothing AndAlso b_passbookprintsettings.CreatedOn.Value <> DateTime.MinValue Then
                objectValue = b_passbookprintsettings.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

			If b_passbookprintsettings.LastModifiedBy IsNot Nothing Then
                objectValue = b_passbookprintsettings.LastModifiedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

			If b_passbookprintsettings.LastModifiedOn IsNot Nothing AndAlso b_passbookprintsettings.LastModifiedOn.Value <> DateTime.MinValue Then
                objectValue = b_passbookprintsettings.LastModifiedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
		            
			' Without a transaction the command runs on a connection obtained by the Database
			' object. With one, it runs on the transaction's connection so it can commit or roll
			' back with the caller's other work.
			Try
                If transaction Is Nothing Then
                    PassBookPrintSettingId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    PassBookPrintSettingId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
		    Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method owns it. A transaction's
				' connection must stay open until the caller commits or rolls back.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update Method"

		''' <summary>
		''' Update overloads forward to the worker. A Nothing criteria means the row is matched by
		''' the model's PassBookPrintSettingId.
		''' </summary>
		Public Shared Function Update(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings) As Integer
            Update = Update(b_passbookprintsettings, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal transaction As Common.DbTransaction) As Integer
            Update = Update(b_passbookprintsettings, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(b_passbookprintsettings, Nothing, transaction, connectionStringName)
        End Function        

        ''' <summary>
        ''' criteria is raw SQL text placed after WHERE, and the same SET values are applied to
        ''' every matching row.
        ''' </summary>
        Public Shared Function Update(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal criteria As String) As Integer
            Update = Update(b_passbookprintsettings, criteria, Nothing, String.Empty)
        End Function
        
        Public Shared Function Update(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(b_passbookprintsettings, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Integer
            Update = Update(b_passbookprintsettings, criteria, transaction, String.Empty)
        End Function
              
		''' <summary>
		''' Worker for all Update overloads. The SET list includes only properties that are not
		''' Nothing, so Nothing means "leave the column unchanged", unlike Insert where it means
		''' NULL. To store NULL, an integer property must hold Int32.MinValue and a date
		''' DateTime.MinValue. Returns the number of affected rows, or 0 without contacting the
		''' database when nothing would be set.
		''' </summary>
		Public Shared Function Update(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

            Dim dbCommand As common.DbCommand            
            Dim sqlQuery As StringBuilder = New StringBuilder()
			
			' A comma is added only when the builder already holds text. For example, if only
			' RowNo and Width are set, the result is "RowNo = @RowNo, Width = @Width" for a
			' provider whose prefix is @.
			If b_passbookprintsettings.PassBookFormatId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("PassBookFormatId = {0}", db.BuildParameterName("PassBookFormatId"))
			End If

			If b_passbookprintsettings.PassBookPrintItemId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("PassBookPrintItemId = {0}", db.BuildParameterName("PassBookPrintItemId"))
			End If

			If b_passbookprintsettings.RowNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("RowNo = {0}", db.BuildParameterName("RowNo"))
			End If

			If b_passbookprintsettings.Width IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Width = {0}", db.BuildParameterName("Width"))
			End If

			If b_passbookprintsettings.ColumnNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ColumnNo = {0}", db.BuildParameterName("ColumnNo"))
			End If

			If b_passbookprintsettings.IsVisible IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("IsVisible = {0}", db.BuildParameterName("IsVisible"))
			End If

			If b_passbookprintsettings.Caption IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
			End If

			If b_passbookprintsettings.CaptionWidth IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CaptionWidth = {0}", db.BuildParameterName("CaptionWidth"))
			End If

			If b_passbookprintsettings.CaptionRowNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CaptionRowNo = {0}", db.BuildParameterName("CaptionRowNo"))
			End If

			If b_passbookprintsettings.CaptionColumnNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CaptionColumnNo = {0}", db.BuildParameterName("CaptionColumnNo"))
			End If

			If b_passbookprintsettings.CaptionIsVisible IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CaptionIsVisible = {0}", db.BuildParameterName("CaptionIsVisible"))
			End If

			If b_passbookprintsettings.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If b_passbookprintsettings.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If b_passbookprintsettings.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If b_passbookprintsettings.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' If no property was set, the SET list is empty and the statement would be invalid, so
			' the method returns 0 before any command is built.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' Keyed updates bind the model's PassBookPrintSettingId as a parameter. Criteria text
			' is appended exactly as given, and no key parameter is added.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  PassBookPrintSettingId = {0}", db.BuildParameterName("PassBookPrintSettingId"))
			Else
		        sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			
			' The UPDATE prefix is inserted only now because the SET list had to be built first to
			' find out whether it was empty.
			sqlQuery.Insert(0, "update b_PassBookPrintSettings set ")

			' The parameter blocks below repeat the same IsNot Nothing tests as the SET blocks
			' above, so each placeholder gets exactly one parameter. A column added to one list
			' must also be added to the other.
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            
            If b_passbookprintsettings.PassBookFormatId IsNot Nothing Then
				' Int32.MinValue is the marker for NULL. For example, PassBookFormatId =
				' Int32.MinValue keeps "PassBookFormatId = @PassBookFormatId" in the SET list and
				' binds it to DBNull.Value.
				If b_passbookprintsettings.PassBookFormatId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PassBookFormatId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PassBookFormatId"), DbType.Int32, b_passbookprintsettings.PassBookFormatId)
				End If
			End If

			If b_passbookprintsettings.PassBookPrintItemId IsNot Nothing Then
				If b_passbookprintsettings.PassBookPrintItemId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PassBookPrintItemId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PassBookPrintItemId"), DbType.Int32, b_passbookprintsettings.PassBookPrintItemId)
				End If
			End If

			If b_passbookprintsettings.RowNo IsNot Nothing Then
				If b_passbookprintsettings.RowNo.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("RowNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("RowNo"), DbType.Int32, b_passbookprintsettings.RowNo)
				End If
			End If

			If b_passbookprintsettings.Width IsNot Nothing Then
				If b_passbookprintsettings.Width.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Width"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Width"), DbType.Int32, b_passbookprintsettings.Width)
				End If
			End If

			If b_passbookprintsettings.ColumnNo IsNot Nothing Then
				If b_passbookprintsettings.ColumnNo.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ColumnNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ColumnNo"), DbType.Int32, b_passbookprintsettings.ColumnNo)
				End If
			End If

			' Booleans have no NULL marker, so this method cannot clear IsVisible or
			' CaptionIsVisible. Any non-Nothing value is written as given.
			If b_passbookprintsettings.IsVisible IsNot Nothing Then		
				db.AddInParameter(dbCommand, db.BuildParameterName("IsVisible"), DbType.Boolean, b_passbookprintsettings.IsVisible)
			End If

			' Caption has no NULL marker either, so a non-Nothing string is always written as it
			' is.
			If b_passbookprintsettings.Caption IsNot Nothing Then			
				db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, b_passbookprintsettings.Caption)
			End If

			If b_passbookprintsettings.CaptionWidth IsNot Nothing Then
				If b_passbookprintsettings.CaptionWidth.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CaptionWidth"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CaptionWidth"), DbType.Int32, b_passbookprintsettings.CaptionWidth)
				End If
			End If

			If b_passbookprintsettings.CaptionRowNo IsNot Nothing Then
				If b_passbookprintsettings.CaptionRowNo.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CaptionRowNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CaptionRowNo"), DbType.Int32, b_passbookprintsettings.CaptionRowNo)
				End If
			End If

			If b_passbookprintsettings.CaptionColumnNo IsNot Nothing Then
				If b_passbookprintsettings.CaptionColumnNo.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CaptionColumnNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CaptionColumnNo"), DbType.Int32, b_passbookprintsettings.CaptionColumnNo)
				End If
			End If

			If b_passbookprintsettings.CaptionIsVisible IsNot Nothing Then		
				db.AddInParameter(dbCommand, db.BuildParameterName("CaptionIsVisible"), DbType.Boolean, b_passbookprintsettings.CaptionIsVisible)
			End If

			If b_passbookprintsettings.CreatedBy IsNot Nothing Then
				If b_passbookprintsettings.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_passbookprintsettings.CreatedBy)
				End If
			End If

			' DateTime.MinValue clears CreatedOn to NULL. Any other date is stored as given.
			If b_passbookprintsettings.CreatedOn IsNot Nothing Then
				If b_passbookprintsettings.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_passbookprintsettings.CreatedOn)
				End If
			End If

			If b_passbookprintsettings.LastModifiedBy IsNot Nothing Then
				If b_passbookprintsettings.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_passbookprintsettings.LastModifiedBy)
				End If
			End If

			If b_passbookprintsettings.LastModifiedOn IsNot Nothing Then
				If b_passbookprintsettings.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_passbookprintsettings.LastModifiedOn)
				End If
			End If

			' The key parameter is added only when the WHERE clause holds the key placeholder.
			' Criteria-based updates carry no extra parameter.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("PassBookPrintSettingId"), DbType.Int32, b_passbookprintsettings.PassBookPrintSettingId)
			End If            
            
            ' ExecuteNonQuery returns the affected row count. A keyed update returns 0 when no row
            ' has that id.
            Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed only when no caller transaction owns it.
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
		''' Model-based overloads delete the single row whose key is the model's
		''' PassBookPrintSettingId.
		''' </summary>
		Public Shared Function Delete(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings) As Integer
            Delete = Delete(b_passbookprintsettings, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal transaction As Common.DbTransaction) As Integer
            Delete = Delete(b_passbookprintsettings, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(b_passbookprintsettings, Nothing, transaction, connectionStringName)
        End Function        

        ''' <summary>
        ''' Criteria-only overloads pass Nothing as the model. The worker reads the model only when
        ''' criteria is empty, so these overloads need non-empty criteria, or reading
        ''' PassBookPrintSettingId from Nothing throws a NullReferenceException.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
                
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function
                
		''' <summary>
		''' Worker for all Delete overloads. It deletes either by key or by raw criteria and returns
		''' the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

            Dim dbCommand As Common.DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder()
            
            sqlQuery.AppendFormat("delete from b_PassBookPrintSettings")

            ' With criteria "PassBookFormatId = 3" the statement becomes "delete from
            ' b_PassBookPrintSettings where PassBookFormatId = 3", which removes every matching
            ' row.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where PassBookPrintSettingId =  {0}", db.BuildParameterName("PassBookPrintSettingId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' The key parameter exists only when the key placeholder was written into the WHERE
            ' clause.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassBookPrintSettingId"), DbType.Int32, b_passbookprintsettings.PassBookPrintSettingId)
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
                ' A caller-owned transaction's connection stays open; otherwise an open connection
                ' is closed here.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods"
		
		''' <summary>
		''' Reads rows with "select *" plus an optional WHERE that holds criteria exactly as given,
		''' with no parameters. The reader is passed to BuildList, which looks up columns by name,
		''' and Finally closes the reader even if mapping fails. This method has no transaction
		''' parameter, so reads run outside any caller transaction.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_PassBookPrintSettings)

            Dim sql As String = "select * from b_PassBookPrintSettings"
			If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
			End If

            Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dr As Common.DbDataReader = Nothing
			Try
				' The cast gives BuildList the DbDataReader type it expects.
				dr = CType(db.ExecuteReader(CommandType.Text, sql), Common.DbDataReader)
				
				' BuildList reads every row before returning, so the list is complete before
				' Finally closes the reader.
				Return BuildList(dr)				
			Catch ex As Exception
			    Throw ex
			Finally
				If dr IsNot Nothing Then
					If Not dr.IsClosed Then
						dr.Close()
					End If
				End If
			End Try
		End Function

        ''' <summary>
        ''' Returns every row of the table from the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_PassBookPrintSettings)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

		''' <summary>
		''' Filters with raw criteria text on the default connection.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_PassBookPrintSettings)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

		''' <summary>
		''' Builds criteria from the integer key and returns the first match. For example, id 42
		''' runs "select * from b_PassBookPrintSettings where PassBookPrintSettingId = 42".
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal passbookprintsettingid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_PassBookPrintSettings
			Dim matches As List(Of Pelravia.Bank.Model.b_PassBookPrintSettings) = Retrieve(String.Format("PassBookPrintSettingId = {0}", passbookprintsettingid), connectionStringName)
			' A missing row gives Nothing, not an exception, so callers must test for Nothing.
			If matches.Count = 0 Then
				RetrieveByKey = Nothing
			Else
				RetrieveByKey = matches(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(ByVal passbookprintsettingid As Integer) As Pelravia.Bank.Model.b_PassBookPrintSettings
            RetrieveByKey = RetrieveByKey(passbookprintsettingid, String.Empty)
        End Function

		''' <summary>
		''' Creates one model per reader row and copies each column that is not DBNull. A NULL
		''' column leaves the property at whatever value the model's constructor gives it. The
		''' method does not close the reader; Retrieve's Finally does that.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As Common.DbDataReader) As List(Of Pelravia.Bank.Model.b_PassBookPrintSettings)

            Dim b_passbookprintsettingsList As List(Of Pelravia.Bank.Model.b_PassBookPrintSettings) = New List(Of Pelravia.Bank.Model.b_PassBookPrintSettings)()
            Dim b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings

			While dataReader.Read()
				b_passbookprintsettings = New Pelravia.Bank.Model.b_PassBookPrintSettings()                
                
				' Each column is looked up by name, so a result set that lacks one of these
				' columns raises an error. CType converts the boxed database value to the
				' property's type.
				If Not IsDBNull(dataReader("PassBookPrintSettingId")) Then
                    b_passbookprintsettings.PassBookPrintSettingId = CType(dataReader("PassBookPrintSettingId"),Integer)
                End If
				If Not IsDBNull(dataReader("PassBookFormatId")) Then
                    b_passbookprintsettings.PassBookFormatId = CType(dataReader("PassBookFormatId"),Integer)
                End If
				If Not IsDBNull(dataReader("PassBookPrintItemId")) Then
                    b_passbookprintsettings.PassBookPrintItemId = CType(dataReader("PassBookPrintItemId"),Integer)
                End If
				If Not IsDBNull(dataReader("RowNo")) Then
                    b_passbookprintsettings.RowNo = CType(dataReader("RowNo"),Integer)
                End If
				If Not IsDBNull(dataReader("Width")) Then
                    b_passbookprintsettings.Width = CType(dataReader("Width"),Integer)
                End If
				If Not IsDBNull(dataReader("ColumnNo")) Then
                    b_passbookprintsettings.ColumnNo = CType(dataReader("ColumnNo"),Integer)
                End If
				If Not IsDBNull(dataReader("IsVisible")) Then
                    b_passbookprintsettings.IsVisible = CType(dataReader("IsVisible"),Boolean)
                End If
				If Not IsDBNull(dataReader("Caption")) Then
                    b_passbookprintsettings.Caption = CType(dataReader("Caption"),String)
                End If
				If Not IsDBNull(dataReader("CaptionWidth")) Then
                    b_passbookprintsettings.CaptionWidth = CType(dataReader("CaptionWidth"),Integer)
                End If
				If Not IsDBNull(dataReader("CaptionRowNo")) Then
                    b_passbookprintsettings.CaptionRowNo = CType(dataReader("CaptionRowNo"),Integer)
                End If
				If Not IsDBNull(dataReader("CaptionColumnNo")) Then
                    b_passbookprintsettings.CaptionColumnNo = CType(dataReader("CaptionColumnNo"),Integer)
                End If
				If Not IsDBNull(dataReader("CaptionIsVisible")) Then
                    b_passbookprintsettings.CaptionIsVisible = CType(dataReader("CaptionIsVisible"),Boolean)
                End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_passbookprintsettings.CreatedBy = CType(dataReader("CreatedBy"),Integer)
                End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
                    b_passbookprintsettings.CreatedOn = CType(dataReader("CreatedOn"),Datetime)
                End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    b_passbookprintsettings.LastModifiedBy = CType(dataReader("LastModifiedBy"),Integer)
                End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    b_passbookprintsettings.LastModifiedOn = CType(dataReader("LastModifiedOn"),Datetime)
                End If
				
				b_passbookprintsettingsList.Add(b_passbookprintsettings)
			End While

			BuildList = b_passbookprintsettingsList

		End Function
		
#End Region
		
#Region "ToList and ToDataTable Methods"

        ''' <summary>
        ''' Turns DataTable rows into models by reflection, matching each public property of the
        ''' model to a column of the same name. Every property needs such a column, or the indexer
        ''' throws. A table with zero rows returns Nothing, not an empty list, and dt itself must
        ''' not be Nothing.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_PassBookPrintSettings)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim b_passbookprintsettingsList As List(Of Pelravia.Bank.Model.b_PassBookPrintSettings) = New List(Of Pelravia.Bank.Model.b_PassBookPrintSettings)()
				' This first instance is used only to read the property list; a fresh instance is
				' created for each row.
				Dim b_passbookprintsettings As Pelravia.Bank.Model.b_PassBookPrintSettings = New Pelravia.Bank.Model.b_PassBookPrintSettings()
                Dim properties() As PropertyInfo = b_passbookprintsettings.[GetType]().GetProperties()
                Dim dr As DataRow
                For inc As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(inc)
                    'Return rows as list of Object
                    b_passbookprintsettings = New Pelravia.Bank.Model.b_PassBookPrintSettings()
                    ' DBNull becomes Nothing. Other cell values are passed to SetValue
                    ' unconverted, so the column types must be assignable to the property types.
                    For Each pi As PropertyInfo In properties
                        If dr(pi.Name) Is DBNull.Value Then
                            pi.SetValue(b_passbookprintsettings, Nothing, Nothing)
                        Else
                            pi.SetValue(b_passbookprintsettings, dr(pi.Name), Nothing)
                        End If
                    Next
                    b_passbookprintsettingsList.Add(b_passbookprintsettings)
                Next
                b_passbookprintsettings = Nothing
                properties = Nothing
                Return b_passbookprintsettingsList
            End If
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's runtime type
        ''' and one row per item. An empty list returns Nothing, and a Nothing list throws on Count.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_passbookprintsettingsList As List(Of Pelravia.Bank.Model.b_PassBookPrintSettings)) As DataTable
            If b_passbookprintsettingsList.Count = 0 Then
                Return Nothing
            Else
                Dim properties() As PropertyInfo = b_passbookprintsettingsList.Item(0).[GetType]().GetProperties()
                Dim dt As DataTable = New DataTable()

                For inc As Integer = 0 To properties.Length - 1
                    Dim [property] As PropertyInfo = properties(inc)
                    ' A DataColumn cannot take a Nullable(Of T) type, so the inner type name is
                    ' cut out of the type's text. For example, "System.Nullable`1[System.Int32]"
                    ' becomes "[System.Int32]" after Substring and then "System.Int32" once the
                    ' brackets are removed; Type.GetType is called with throwOnError False and
                    ' ignoreCase True.
                    If [property].PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                    End If
                Next

                Dim dr As DataRow
                Dim obj As b_PassBookPrintSettings
                For inc As Integer = 0 To b_passbookprintsettingsList.Count - 1
                    obj = b_passbookprintsettingsList(inc)
                    dr = dt.NewRow()

                    For Each pi As PropertyInfo In properties
                        ' Nothing is stored as DBNull.Value because DataRow cells represent
                        ' missing values that way; other values are copied as they are.
                        If pi.GetValue(obj,Nothing) Is Nothing Then
                            dr(pi.Name) = DBNull.Value
                        Else
                            dr(pi.Name) = pi.GetValue(obj,Nothing)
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
