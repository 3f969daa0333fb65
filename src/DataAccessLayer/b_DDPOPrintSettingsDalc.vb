#Region "Namespaces"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Static data access for the b_DDPOPrintSettings table. Each public member opens a Database
	''' from a named or default connection string, builds SQL text with bound parameters, and maps
	''' rows to and from b_DDPOPrintSettings objects. Insert, Update and Delete each funnel their
	''' overloads into one full method that takes the entity, an optional transaction and an
	''' optional connection string name. The Retrieve overloads funnel into Retrieve(criteria,
	''' connectionStringName), which hands its reader to BuildList. ToListOfObjects and ToDataTable
	''' convert between lists and DataTables by reflection and never touch the database.
	''' </summary>
	Public Class b_DDPOPrintSettingsDalc

#Region "Insert Overloads"

		''' <summary>
		''' Overloads without a ByRef id keep the generated key in a local that is then discarded.
		''' Passing Nothing as the transaction and String.Empty as the connection name makes the
		''' full Insert run on its own connection against the configured default database.
		''' </summary>
		Public Shared Sub Insert(ByVal b_ddpoprintsettings As b_DDPOPrintSettings)
			Dim DDPOPrintSettingsId As Integer = 0
			Insert(b_ddpoprintsettings, Nothing, String.Empty, DDPOPrintSettingsId)
		End Sub
		Public Shared Sub Insert(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal connectionStringName As String)
			Dim DDPOPrintSettingsId As Integer = 0
			Insert(b_ddpoprintsettings, Nothing, connectionStringName, DDPOPrintSettingsId)
		End Sub

		''' <summary>
		''' Overloads that take DDPOPrintSettingsId ByRef receive the identity value the database
		''' assigned to the new row, as read back by the full Insert.
		''' </summary>
		Public Shared Sub Insert(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByRef DDPOPrintSettingsId As Integer)
			Insert(b_ddpoprintsettings, Nothing, String.Empty, DDPOPrintSettingsId)
		End Sub
		Public Shared Sub Insert(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal connectionStringName As String, ByRef DDPOPrintSettingsId As Integer)
			Insert(b_ddpoprintsettings, Nothing, connectionStringName, DDPOPrintSettingsId)
		End Sub

		''' <summary>
		''' With a transaction, the insert runs on that transaction's connection, and the connection
		''' is left open so the caller can commit or roll back.
		''' </summary>
		Public Shared Sub Insert(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal transaction As DbTransaction, ByRef DDPOPrintSettingsId As Integer)
			Insert(b_ddpoprintsettings, transaction, String.Empty, DDPOPrintSettingsId)
		End Sub
		Public Shared Sub Insert(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim DDPOPrintSettingsId As Integer = 0
			Insert(b_ddpoprintsettings, transaction, connectionStringName, DDPOPrintSettingsId)
		End Sub

		Public Shared Sub Insert(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal transaction As DbTransaction)
			Dim DDPOPrintSettingsId As Integer = 0
			Insert(b_ddpoprintsettings, transaction, String.Empty, DDPOPrintSettingsId)
		End Sub
#End Region

#Region "Insert"
		''' <summary>
		''' Writes every column except the key and returns the new key through DDPOPrintSettingsId.
		''' A Nothing property is sent as NULL.
		''' </summary>
		Public Shared Sub Insert(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DDPOPrintSettingsId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				' An empty or Nothing connectionStringName falls back to the name held by
				' ConfigManager.ConnectionStringName. Any other value must name a connection
				' string that DatabaseFactory can find in configuration.
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand
			Dim p As Object

			' The column list and the values list must stay in the same order and count. Each
			' placeholder comes from BuildParameterName, so the same name is produced again when
			' the value is bound below. With the SQL Server provider, "DDPOFormatsId" becomes
			' "@DDPOFormatsId".
			Dim sql As New StringBuilder
			sql.Append("insert into " + "b_DDPOPrintSettings" + "(")
			sql.Append("[DDPOFormatsId], [DDPOPrintItemId], [RowNo], [Width], [ColumnNo], [IsVisible], [Caption], [CaptionWidth], [CaptionRowNo], [CaptionColumnNo], [CaptionIsVisible], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sql.Append(") values( ")
			sql.AppendFormat("{0}", db.BuildParameterName("DDPOFormatsId"))
			sql.AppendFormat(", {0}", db.BuildParameterName("DDPOPrintItemId"))
			sql.AppendFormat(", {0}", db.BuildParameterName("RowNo"))
			sql.AppendFormat(", {0}", db.BuildParameterName("Width"))
			sql.AppendFormat(", {0}", db.BuildParameterName("ColumnNo"))
			sql.AppendFormat(", {0}", db.BuildParameterName("IsVisible"))
			sql.AppendFormat(", {0}", db.BuildParameterName("Caption"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CaptionWidth"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CaptionRowNo"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CaptionColumnNo"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CaptionIsVisible"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sql.Append(")")
			' The select scope_identity() runs in the same batch as the insert. ExecuteScalar
			' therefore gets the identity created by this insert statement's scope, not one
			' created elsewhere, such as by a trigger.
			sql.Append(" select scope_identity()")

			' The command is built from the finished text before any parameters are added; every
			' placeholder in that text needs a matching AddInParameter call below.
			cmd = db.GetSqlStringCommand(sql.ToString())

			' Each nullable property maps Nothing to DBNull.Value so the column receives NULL. The
			' variable p is reused for every parameter, so each branch must assign it before
			' AddInParameter reads it.
			If b_ddpoprintsettings.DDPOFormatsId Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.DDPOFormatsId
			End If
			db.AddInParameter(cmd, db.BuildParameterName("DDPOFormatsId"), DbType.Int32, p)
			If b_ddpoprintsettings.DDPOPrintItemId Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.DDPOPrintItemId
			End If
			db.AddInParameter(cmd, db.BuildParameterName("DDPOPrintItemId"), DbType.Int32, p)
			If b_ddpoprintsettings.RowNo Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.RowNo
			End If
			db.AddInParameter(cmd, db.BuildParameterName("RowNo"), DbType.Int32, p)
			If b_ddpoprintsettings.Width Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.Width
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Width"), DbType.Int32, p)
			If b_ddpoprintsettings.ColumnNo Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.ColumnNo
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ColumnNo"), DbType.Int32, p)
			If b_ddpoprintsettings.IsVisible Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.IsVisible
			End If
			db.AddInParameter(cmd, db.BuildParameterName("IsVisible"), DbType.Boolean, p)
			If b_ddpoprintsettings.Caption Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.Caption
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Caption"), DbType.String, p)
			If b_ddpoprintsettings.CaptionWidth Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.CaptionWidth
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CaptionWidth"), DbType.Int32, p)
			If b_ddpoprintsettings.CaptionRowNo Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.CaptionRowNo
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CaptionRowNo"), DbType.Int32, p)
			If b_ddpoprintsettings.CaptionColumnNo Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.CaptionColumnNo
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CaptionColumnNo"), DbType.Int32, p)
			If b_ddpoprintsettings.CaptionIsVisible Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.CaptionIsVisible
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CaptionIsVisible"), DbType.Boolean, p)
			If b_ddpoprintsettings.CreatedBy Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.CreatedBy
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p)
			' Date properties also treat DateTime.MinValue, the value of an unset DateTime, as
			' missing and send NULL. Integer properties have no such check on insert, so
			' Integer.MinValue is stored as that number.
			If b_ddpoprintsettings.CreatedOn Is Nothing OrElse b_ddpoprintsettings.CreatedOn.Value = DateTime.MinValue Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.CreatedOn
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p)
			If b_ddpoprintsettings.LastModifiedBy Is Nothing Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.LastModifiedBy
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p)
			If b_ddpoprintsettings.LastModifiedOn Is Nothing OrElse b_ddpoprintsettings.LastModifiedOn.Value = DateTime.MinValue Then
				p = DBNull.Value
			Else
				p = b_ddpoprintsettings.LastModifiedOn
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p)
			' ExecuteScalar returns the first column of the first row, which is the scope_identity
			' value. It arrives as a decimal and is narrowed by CInt; for example, 42D becomes 42.
			Try
				If transaction Is Nothing Then
					' Without a transaction, the Database object obtains and manages a connection
					' for this single call.
					DDPOPrintSettingsId = CInt(db.ExecuteScalar(cmd))
				Else
					DDPOPrintSettingsId = CInt(db.ExecuteScalar(cmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' A still-open command connection is closed here only when no transaction was
				' supplied. A transaction's connection belongs to the caller and must stay open
				' until commit or rollback.
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Sub

#End Region

#Region "Update Overloads"

		''' <summary>
		''' Overloads without criteria target the one row whose key equals the entity's
		''' DDPOPrintSettingsId. The three-argument transaction overload takes the transaction
		''' before connectionStringName.
		''' </summary>
		Public Shared Function Update(ByVal b_ddpoprintsettings As b_DDPOPrintSettings) As Integer
			Update = Update(b_ddpoprintsettings, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal transaction As DbTransaction) As Integer
			Update = Update(b_ddpoprintsettings, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Update = Update(b_ddpoprintsettings, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' With criteria, the where clause is the criteria text and the entity's key is never read.
		''' Every matching row receives the same set of values.
		''' </summary>
		Public Shared Function Update(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal criteria As String) As Integer
			Update = Update(b_ddpoprintsettings, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Update = Update(b_ddpoprintsettings, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Update = Update(b_ddpoprintsettings, criteria, transaction, String.Empty)
		End Function
#End Region

#Region "Update"

		''' <summary>
		''' Performs a partial update: only properties that are not Nothing are written, so Nothing
		''' means "leave the column unchanged", not "set it to NULL". To store NULL, set an integer
		''' property to Integer.MinValue or a date property to DateTime.MinValue. Returns
		''' ExecuteNonQuery's affected-row count, or 0 without contacting the database when no
		''' property is set.
		''' </summary>
		Public Shared Function Update(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand

			Dim sql As New StringBuilder

			' Each set property appends "Column = placeholder". A ", " goes in front once the
			' builder already holds text, so the list never starts with a comma. For example,
			' RowNo = 2 and Width = 120 with everything else Nothing produce "RowNo = @RowNo,
			' Width = @Width" on SQL Server.
			If b_ddpoprintsettings.DDPOFormatsId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("DDPOFormatsId = {0}", db.BuildParameterName("DDPOFormatsId"))
			End If

			If b_ddpoprintsettings.DDPOPrintItemId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("DDPOPrintItemId = {0}", db.BuildParameterName("DDPOPrintItemId"))
			End If

			If b_ddpoprintsettings.RowNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("RowNo = {0}", db.BuildParameterName("RowNo"))
			End If

			If b_ddpoprintsettings.Width IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("Width = {0}", db.BuildParameterName("Width"))
			End If

			If b_ddpoprintsettings.ColumnNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("ColumnNo = {0}", db.BuildParameterName("ColumnNo"))
			End If

			If b_ddpoprintsettings.IsVisible IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("IsVisible = {0}", db.BuildParameterName("IsVisible"))
			End If

			If b_ddpoprintsettings.Caption IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
			End If

			If b_ddpoprintsettings.CaptionWidth IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("CaptionWidth = {0}", db.BuildParameterName("CaptionWidth"))
			End If

			If b_ddpoprintsettings.CaptionRowNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("CaptionRowNo = {0}", db.BuildParameterName("CaptionRowNo"))
			End If

			If b_ddpoprintsettings.CaptionColumnNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("CaptionColumnNo = {0}", db.BuildParameterName("CaptionColumnNo"))
			End If

			If b_ddpoprintsettings.CaptionIsVisible IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("CaptionIsVisible = {0}", db.BuildParameterName("CaptionIsVisible"))
			End If

			If b_ddpoprintsettings.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If b_ddpoprintsettings.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If b_ddpoprintsettings.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If b_ddpoprintsettings.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If

				sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' An entity with no property set leaves the builder empty. Returning here avoids
			' sending "update ... set  where ...", which the server would reject.
			If sql.Length = 0 Then
				Return 0
			End If

			' Empty criteria adds a key predicate bound to a parameter. Otherwise criteria is
			' appended verbatim and must be a complete SQL condition that uses no placeholders,
			' because no parameters are added for it.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  DDPOPrintSettingsId = {0}", db.BuildParameterName("DDPOPrintSettingsId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If

			' The update prefix is inserted at position 0 only once the set list is known to be
			' non-empty. For the example above, the finished text is "update b_DDPOPrintSettings
			' set RowNo = @RowNo, Width = @Width  where  DDPOPrintSettingsId =
			' @DDPOPrintSettingsId".
			sql.Insert(0, "update " + "b_DDPOPrintSettings" + " set ")

			cmd = db.GetSqlStringCommand(sql.ToString())

			' Parameters are added under exactly the same conditions that built the set list, so
			' each placeholder has one matching parameter. Testing a property here but not above,
			' or the reverse, would leave a placeholder unbound or a parameter unused.
			If b_ddpoprintsettings.DDPOFormatsId IsNot Nothing Then
				' Integer.MinValue is the signal to clear a column: it is sent as DBNull, so the
				' column becomes NULL. For example, Width = Integer.MinValue writes "Width =
				' NULL".
				If b_ddpoprintsettings.DDPOFormatsId.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("DDPOFormatsId"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("DDPOFormatsId"), DbType.Int32, b_ddpoprintsettings.DDPOFormatsId)
				End If
			End If

			If b_ddpoprintsettings.DDPOPrintItemId IsNot Nothing Then
				If b_ddpoprintsettings.DDPOPrintItemId.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("DDPOPrintItemId"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("DDPOPrintItemId"), DbType.Int32, b_ddpoprintsettings.DDPOPrintItemId)
				End If
			End If

			If b_ddpoprintsettings.RowNo IsNot Nothing Then
				If b_ddpoprintsettings.RowNo.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("RowNo"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("RowNo"), DbType.Int32, b_ddpoprintsettings.RowNo)
				End If
			End If

			If b_ddpoprintsettings.Width IsNot Nothing Then
				If b_ddpoprintsettings.Width.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("Width"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("Width"), DbType.Int32, b_ddpoprintsettings.Width)
				End If
			End If

			If b_ddpoprintsettings.ColumnNo IsNot Nothing Then
				If b_ddpoprintsettings.ColumnNo.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ColumnNo"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("ColumnNo"), DbType.Int32, b_ddpoprintsettings.ColumnNo)
				End If
			End If

			' Boolean and string columns have no sentinel check, so a set IsVisible,
			' CaptionIsVisible or Caption is always written as given. An empty Caption is stored
			' as an empty string, not NULL.
			If b_ddpoprintsettings.IsVisible IsNot Nothing Then

				db.AddInParameter(cmd, db.BuildParameterName("IsVisible"), DbType.Boolean, b_ddpoprintsettings.IsVisible)
			End If

			If b_ddpoprintsettings.Caption IsNot Nothing Then

				db.AddInParameter(cmd, db.BuildParameterName("Caption"), DbType.String, b_ddpoprintsettings.Caption)
			End If

			If b_ddpoprintsettings.CaptionWidth IsNot Nothing Then
				If b_ddpoprintsettings.CaptionWidth.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CaptionWidth"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("CaptionWidth"), DbType.Int32, b_ddpoprintsettings.CaptionWidth)
				End If
			End If

			If b_ddpoprintsettings.CaptionRowNo IsNot Nothing Then
				If b_ddpoprintsettings.CaptionRowNo.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CaptionRowNo"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("CaptionRowNo"), DbType.Int32, b_ddpoprintsettings.CaptionRowNo)
				End If
			End If

			If b_ddpoprintsettings.CaptionColumnNo IsNot Nothing Then
				If b_ddpoprintsettings.CaptionColumnNo.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CaptionColumnNo"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("CaptionColumnNo"), DbType.Int32, b_ddpoprintsettings.CaptionColumnNo)
				End If
			End If

			If b_ddpoprintsettings.CaptionIsVisible IsNot Nothing Then

				db.AddInParameter(cmd, db.BuildParameterName("CaptionIsVisible"), DbType.Boolean, b_ddpoprintsettings.CaptionIsVisible)
			End If

			If b_ddpoprintsettings.CreatedBy IsNot Nothing Then
				If b_ddpoprintsettings.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_ddpoprintsettings.CreatedBy)
				End If
			End If

			' For the date columns, DateTime.MinValue plays the same clearing role that
			' Integer.MinValue plays for integers.
			If b_ddpoprintsettings.CreatedOn IsNot Nothing Then
				If b_ddpoprintsettings.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_ddpoprintsettings.CreatedOn)
				End If
			End If

			If b_ddpoprintsettings.LastModifiedBy IsNot Nothing Then
				If b_ddpoprintsettings.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_ddpoprintsettings.LastModifiedBy)
				End If
			End If

			If b_ddpoprintsettings.LastModifiedOn IsNot Nothing Then
				If b_ddpoprintsettings.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else

					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_ddpoprintsettings.LastModifiedOn)
				End If
			End If

			' The key parameter is added only when the where clause built above references it.
			' With criteria, the entity's DDPOPrintSettingsId is ignored.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("DDPOPrintSettingsId"), DbType.Int32, b_ddpoprintsettings.DDPOPrintSettingsId)
			End If

			' The affected-row count from ExecuteNonQuery is returned. The Finally block follows
			' the same connection rule as Insert, leaving a supplied transaction's connection
			' open.
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmd)
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Function

#End Region

#Region "Delete Overloads"

        ''' <summary>
        ''' These overloads delete by the entity's DDPOPrintSettingsId. The entity must be supplied,
        ''' because its key is read to bind the where parameter.
        ''' </summary>
        Public Shared Function Delete(ByVal b_ddpoprintsettings As b_DDPOPrintSettings) As Integer
            Return Delete(b_ddpoprintsettings, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_ddpoprintsettings, Nothing, transaction, String.Empty)
        End Function

		Public Shared Function Delete(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(b_ddpoprintsettings, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' These overloads pass Nothing for the entity, so the where clause comes only from
		''' criteria, which is copied into the SQL verbatim.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

#End Region

#Region "Delete"

        ''' <summary>
        ''' Deletes the single row with the entity's key when criteria is empty; otherwise deletes
        ''' every row that matches criteria. Returns the affected-row count. Connection choice and
        ''' connection closing follow the same rules as Insert.
        ''' </summary>
        Public Shared Function Delete(ByVal b_ddpoprintsettings As b_DDPOPrintSettings, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand


            Dim sql As New StringBuilder
            sql.AppendFormat("delete from " + "b_DDPOPrintSettings")

            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where DDPOPrintSettingsId =  {0}", db.BuildParameterName("DDPOPrintSettingsId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            cmd = db.GetSqlStringCommand(sql.ToString())

            ' The key parameter is added exactly when its placeholder was emitted above, keeping
            ' the text and the parameter collection in step.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("DDPOPrintSettingsId"), DbType.Int32, b_ddpoprintsettings.DDPOPrintSettingsId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Retrieve"

		''' <summary>
		''' Runs "select *" on the table, with " where " plus criteria appended verbatim when
		''' criteria is non-empty, and returns one object per row. A table with no matching rows
		''' gives an empty list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_DDPOPrintSettings)
			Dim sql As String = "select * from " + "b_DDPOPrintSettings"

			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " + criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				' BuildList consumes the whole reader before the Return completes. The Finally
				' block then closes the reader, so the list is fully populated before the reader
				' goes away.
				dataReader = db.ExecuteReader(CommandType.Text, sql)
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
		''' No criteria and no connection name: returns every row from the default database.
		''' </summary>
		Public Shared Function Retrieve() As List(Of b_DDPOPrintSettings)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Filters with criteria against the default database; the text has the same requirements
		''' as in the two-argument Retrieve.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_DDPOPrintSettings)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Builds criteria from the numeric key; for example, key 42 gives "DDPOPrintSettingsId =
		''' 42". Returns the first row, or Nothing when no row matches.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal ddpoprintsettingsid As Int32, ByVal connectionStringName As String) As b_DDPOPrintSettings
			Dim temp As List(Of b_DDPOPrintSettings) = Retrieve(String.Format("DDPOPrintSettingsId = {0}", ddpoprintsettingsid), connectionStringName)
			If temp.Count = 0 Then
				Return Nothing
			End If
			Return temp(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal ddpoprintsettingsid As Int32) As b_DDPOPrintSettings
			Return RetrieveByKey(ddpoprintsettingsid, String.Empty)
		End Function


		''' <summary>
		''' Reads the reader forward to its end and creates one new b_DDPOPrintSettings per row.
		''' Each column is looked up by name, so the result set must contain all sixteen columns
		''' named below.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_DDPOPrintSettings)
			Dim b_ddpoprintsettingsList As New List(Of b_DDPOPrintSettings)
			Dim b_ddpoprintsettings As b_DDPOPrintSettings

			While dataReader.Read()

				b_ddpoprintsettings = New b_DDPOPrintSettings()
				' A NULL column leaves the property at the value a new b_DDPOPrintSettings starts
				' with. Non-null values are converted with CInt, CBool, CStr or CDate to match
				' each property's type.
				If Not (IsDBNull(dataReader("DDPOPrintSettingsId"))) Then b_ddpoprintsettings.DDPOPrintSettingsId = CInt(dataReader("DDPOPrintSettingsId"))
				If Not (IsDBNull(dataReader("DDPOFormatsId"))) Then b_ddpoprintsettings.DDPOFormatsId = CInt(dataReader("DDPOFormatsId"))
				If Not (IsDBNull(dataReader("DDPOPrintItemId"))) Then b_ddpoprintsettings.DDPOPrintItemId = CInt(dataReader("DDPOPrintItemId"))
				If Not (IsDBNull(dataReader("RowNo"))) Then b_ddpoprintsettings.RowNo = CInt(dataReader("RowNo"))
				If Not (IsDBNull(dataReader("Width"))) Then b_ddpoprintsettings.Width = CInt(dataReader("Width"))
				If Not (IsDBNull(dataReader("ColumnNo"))) Then b_ddpoprintsettings.ColumnNo = CInt(dataReader("ColumnNo"))
				If Not (IsDBNull(dataReader("IsVisible"))) Then b_ddpoprintsettings.IsVisible = CBool(dataReader("IsVisible"))
				If Not (IsDBNull(dataReader("Caption"))) Then b_ddpoprintsettings.Caption = CStr(dataReader("Caption"))
				If Not (IsDBNull(dataReader("CaptionWidth"))) Then b_ddpoprintsettings.CaptionWidth = CInt(dataReader("CaptionWidth"))
				If Not (IsDBNull(dataReader("CaptionRowNo"))) Then b_ddpoprintsettings.CaptionRowNo = CInt(dataReader("CaptionRowNo"))
				If Not (IsDBNull(dataReader("CaptionColumnNo"))) Then b_ddpoprintsettings.CaptionColumnNo = CInt(dataReader("CaptionColumnNo"))
				If Not (IsDBNull(dataReader("CaptionIsVisible"))) Then b_ddpoprintsettings.CaptionIsVisible = CBool(dataReader("CaptionIsVisible"))
				If Not (IsDBNull(dataReader("CreatedBy"))) Then b_ddpoprintsettings.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not (IsDBNull(dataReader("CreatedOn"))) Then b_ddpoprintsettings.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not (IsDBNull(dataReader("LastModifiedBy"))) Then b_ddpoprintsettings.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If Not (IsDBNull(dataReader("LastModifiedOn"))) Then b_ddpoprintsettings.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

				' Each row gets its own fresh instance before being added, so list entries never
				' share an object.
				b_ddpoprintsettingsList.Add(b_ddpoprintsettings)

			End While

			Return b_ddpoprintsettingsList

		End Function

#End Region

#Region "ToListOfObject"
        ''' <summary>
        ''' Maps each DataRow to a new b_DDPOPrintSettings by copying, for every public property of
        ''' the class, the column with the same name. An empty table returns Nothing rather than an
        ''' empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_DDPOPrintSettings)
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If
            Dim objlist As List(Of b_DDPOPrintSettings) = New List(Of b_DDPOPrintSettings)
            ' This first instance only supplies the property list, fetched once; every row later
            ' gets its own new object.
            Dim obj As b_DDPOPrintSettings = New b_DDPOPrintSettings()
            Dim props As Reflection.PropertyInfo() = obj.[GetType]().GetProperties()
            Dim row As DataRow
            Dim collength As Integer = dt.Rows.Count
            For i As Integer = 0 To collength - 1
                row = dt.Rows(i)
                obj = New b_DDPOPrintSettings()
                For Each prop As Reflection.PropertyInfo In props
                    ' Each property needs a column with the same name, or DataRow's indexer
                    ' throws. Values are assigned without conversion, so each column's type must
                    ' be assignable to the property's type; DBNull becomes Nothing.
                    If (row(prop.Name) Is DBNull.Value) Then
                        prop.SetValue(obj, Nothing, Nothing)
                    Else
                        prop.SetValue(obj, row(prop.Name), Nothing)
                    End If
                Next
                objlist.Add(obj)
            Next
            obj = Nothing
            props = Nothing
            Return objlist
        End Function
#End Region

#Region "ToDataTable"

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first element's type and
        ''' one row per element, in list order. An empty list returns Nothing. The column names
        ''' match the property names that ToListOfObjects looks up.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_ddpoprintsettingsList As List(Of b_DDPOPrintSettings)) As DataTable
            If (b_ddpoprintsettingsList.Count = 0) Then
                Return Nothing
            End If
            Dim props() As Reflection.PropertyInfo = b_ddpoprintsettingsList(0).[GetType]().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim row As DataRow
            Dim i As Integer = 0

            Do While (i < props.Length)
                Dim prop As Reflection.PropertyInfo = props(i)
                ' A DataColumn cannot use a Nullable type, so a generic property's underlying type
                ' is parsed from its type name. For example, "System.Nullable`1[System.Int32]" is
                ' cut from the first "[" to give "[System.Int32]", and the brackets are removed to
                ' leave "System.Int32". Type.GetType is called with throwOnError False and
                ' ignoreCase True.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
                i += 1
            Loop
            i = 0

            Do While (i < b_ddpoprintsettingsList.Count)
                Dim obj As b_DDPOPrintSettings = b_ddpoprintsettingsList(i)
                row = dt.NewRow
                For Each prop As Reflection.PropertyInfo In props
                    ' A property that returns Nothing is stored as DBNull.Value, the value a
                    ' DataRow uses for a missing entry.
                    If (prop.GetValue(obj, Nothing) Is Nothing) Then
                        row.Item(prop.Name) = DBNull.Value
                    Else
                        row.Item(prop.Name) = prop.GetValue(obj, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
                i += 1
            Loop
            row = Nothing
            props = Nothing
            Return dt
        End Function

#End Region
	End Class
End Namespace
