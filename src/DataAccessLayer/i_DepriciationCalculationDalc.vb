Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' Maps i_DepriciationCalculation model objects to and from the i_DepriciationCalculation table
	''' through Enterprise Library's Database abstraction. The Insert, Update and Delete overloads
	''' each forward to one full overload. That overload picks the database from the given
	''' connection string name, or from ConfigManager.ConnectionStringName when the name is empty,
	''' builds parameterized SQL, and runs it either on its own connection or inside the caller's
	''' DbTransaction. Update and Delete target a row by DepriciationCalculationId unless the caller
	''' passes a criteria string, which is appended as a raw where clause, as Retrieve's criteria is
	''' too. Reads go through BuildList, which turns reader rows into model objects. ToListOfObjects
	''' and ToDataTable convert between DataTables and lists by reflection over the model's public
	''' properties.
	''' </summary>
	Public Class i_DepriciationCalculationDalc
	
		#Region "Insert Method(s)"
		''' <summary>
		''' The convenience overloads below all funnel into the four-argument Insert. Those without
		''' a ByRef id discard the generated key, and a Nothing transaction or empty connection
		''' string name selects the default database and an independent connection.
		''' </summary>
		Public Shared Sub Insert(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation)
			Dim DepriciationCalculationId As Integer = 0
			
			' The local id only exists to satisfy the ByRef parameter of the full overload; the
			' new key written into it is dropped when this method returns.
			Insert(i_depriciationcalculation, Nothing, String.Empty, DepriciationCalculationId)
		End Sub
		
		Public Shared Sub Insert(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, connectionStringName As String)
			Dim DepriciationCalculationId As Integer = 0
			
			Insert(i_depriciationcalculation, Nothing, connectionStringName, DepriciationCalculationId)
		End Sub
		
		''' <summary>
		''' Pass a variable here to receive the identity value the database assigns to the new row.
		''' </summary>
		Public Shared Sub Insert(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, ByRef DepriciationCalculationId As Integer)
			Insert(i_depriciationcalculation, Nothing, String.Empty, DepriciationCalculationId)
		End Sub
		
		Public Shared Sub Insert(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, connectionStringName As String, ByRef DepriciationCalculationId As Integer)
			
			Insert(i_depriciationcalculation, Nothing, connectionStringName, DepriciationCalculationId)
		End Sub
		
		Public Shared Sub Insert(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, transaction As DbTransaction, ByRef DepriciationCalculationId As Integer)
			
			Insert(i_depriciationcalculation, transaction, String.Empty, DepriciationCalculationId)
		End Sub
		
		Public Shared Sub Insert(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, transaction As DbTransaction, connectionStringName As String)
			Dim DepriciationCalculationId As Integer = 0
			
			Insert(i_depriciationcalculation, transaction, connectionStringName, DepriciationCalculationId)
		End Sub
		
		Public Shared Sub Insert(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, transaction As DbTransaction)
			Dim DepriciationCalculationId As Integer = 0
			
			Insert(i_depriciationcalculation, transaction, String.Empty, DepriciationCalculationId)
		End Sub
		
		''' <summary>
		''' Builds one parameterized insert covering every column except DepriciationCalculationId,
		''' runs it, and writes the new key into the ByRef DepriciationCalculationId. The model
		''' object is only read: its own DepriciationCalculationId property is neither sent nor
		''' updated, so callers that need it on the object must copy the ByRef result back
		''' themselves.
		''' </summary>
		Public Shared Sub Insert(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, transaction As DbTransaction, connectionStringName As String, ByRef DepriciationCalculationId As Integer)
			Dim db As Database
			' An empty or Nothing name falls back to the configured default connection string
			' name, so most callers never choose a database.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
			Dim field As Object
			Dim sql As New StringBuilder
			sql.Append("insert into i_DepriciationCalculation(")
			' The column list order must match the order of the value placeholders appended below.
			' Placeholders come from BuildParameterName, so they carry the provider's prefix, such
			' as @ItemId on SQL Server.
			sql.Append("[ItemId], [OrgElementID], [DepreciationMonth], [FinancialYearId], [PurchaseDate], [InventoryCategoryId], [Percentage], [ActualValue], [Depriciation], [BookValue], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [InitialCost]")
			sql.Append(") values( ")
			sql.AppendFormat("{0}", db.BuildParameterName("ItemId"))
			sql.AppendFormat(", {0}", db.BuildParameterName("OrgElementID"))
			sql.AppendFormat(", {0}", db.BuildParameterName("DepreciationMonth"))
			sql.AppendFormat(", {0}", db.BuildParameterName("FinancialYearId"))
			sql.AppendFormat(", {0}", db.BuildParameterName("PurchaseDate"))
			sql.AppendFormat(", {0}", db.BuildParameterName("InventoryCategoryId"))
			sql.AppendFormat(", {0}", db.BuildParameterName("Percentage"))
			sql.AppendFormat(", {0}", db.BuildParameterName("ActualValue"))
			sql.AppendFormat(", {0}", db.BuildParameterName("Depriciation"))
			sql.AppendFormat(", {0}", db.BuildParameterName("BookValue"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("InitialCost"))
			sql.Append(")")
			' This select is batched into the same command text so scope_identity runs in the same
			' scope as the insert. The insert itself returns no result set, so ExecuteScalar picks
			' up this select's single value as the new key.
			sql.Append(" select scope_identity()")
			' The command text is fixed here before any parameter is added, so each parameter name
			' added below must match a placeholder exactly.
			cmd = db.GetSqlStringCommand(sql.ToString())
			
			' Each nullable property with no value is sent as DBNull, so the column becomes NULL.
			' Integer and decimal values are sent as they are, including Integer.MinValue and
			' Decimal.MinValue.
			If i_depriciationcalculation.ItemId.HasValue Then
				field = i_depriciationcalculation.ItemId
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, field)
			
			If i_depriciationcalculation.OrgElementID.HasValue Then
				field = i_depriciationcalculation.OrgElementID
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("OrgElementID"), DbType.Int32, field)
			
			' Date fields also treat DateTime.MinValue as no value and store NULL, matching how
			' Update turns that value into NULL.
			If i_depriciationcalculation.DepreciationMonth.HasValue AndAlso i_depriciationcalculation.DepreciationMonth.Value <> DateTime.MinValue Then
				field = i_depriciationcalculation.DepreciationMonth
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("DepreciationMonth"), DbType.DateTime, field)
			
			If i_depriciationcalculation.FinancialYearId.HasValue Then
				field = i_depriciationcalculation.FinancialYearId
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("FinancialYearId"), DbType.Int32, field)
			
			If i_depriciationcalculation.PurchaseDate.HasValue AndAlso i_depriciationcalculation.PurchaseDate.Value <> DateTime.MinValue Then
				field = i_depriciationcalculation.PurchaseDate
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("PurchaseDate"), DbType.DateTime, field)
			
			If i_depriciationcalculation.InventoryCategoryId.HasValue Then
				field = i_depriciationcalculation.InventoryCategoryId
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, field)
			
			If i_depriciationcalculation.Percentage.HasValue Then
				field = i_depriciationcalculation.Percentage
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Percentage"), DbType.Decimal, field)
			
			If i_depriciationcalculation.ActualValue.HasValue Then
				field = i_depriciationcalculation.ActualValue
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ActualValue"), DbType.Decimal, field)
			
			If i_depriciationcalculation.Depriciation.HasValue Then
				field = i_depriciationcalculation.Depriciation
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Depriciation"), DbType.Decimal, field)
			
			If i_depriciationcalculation.BookValue.HasValue Then
				field = i_depriciationcalculation.BookValue
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("BookValue"), DbType.Decimal, field)
			
			If i_depriciationcalculation.CreatedBy.HasValue Then
				field = i_depriciationcalculation.CreatedBy
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, field)
			
			If i_depriciationcalculation.CreatedOn.HasValue AndAlso i_depriciationcalculation.CreatedOn.Value <> DateTime.MinValue Then
				field = i_depriciationcalculation.CreatedOn
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, field)
			
			If i_depriciationcalculation.LastModifiedBy.HasValue Then
				field = i_depriciationcalculation.LastModifiedBy
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, field)
			
			If i_depriciationcalculation.LastModifiedOn.HasValue AndAlso i_depriciationcalculation.LastModifiedOn.Value <> DateTime.MinValue Then
				field = i_depriciationcalculation.LastModifiedOn
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, field)
			
			If i_depriciationcalculation.InitialCost.HasValue Then
				field = i_depriciationcalculation.InitialCost
			Else
				field = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("InitialCost"), DbType.Decimal, field)
			
			' Without a transaction, Enterprise Library opens and closes its own connection for
			' the call. With one, the command runs on the transaction's connection, so it commits
			' or rolls back together with the caller's other work.
			Try
				If transaction Is Nothing Then
					' scope_identity comes back as a SQL numeric value, so CInt narrows it to
					' Integer; for example, a returned 1234 becomes 1234.
					DepriciationCalculationId = CInt(db.ExecuteScalar(cmd))
				Else
					DepriciationCalculationId = CInt(db.ExecuteScalar(cmd, transaction))
				End If
				
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method owns it. A transaction's
				' connection is left open because the caller still has to commit or roll back on
				' it.
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub
		#End Region
		
		#Region "Update Method(s)"
		''' <summary>
		''' Overloads without criteria pass Nothing, so the full Update matches the row by the
		''' model's DepriciationCalculationId. Those with criteria replace that key match with the
		''' caller's predicate.
		''' </summary>
		Public Shared Function Update(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation) As Integer
			Return Update(i_depriciationcalculation, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, transaction As DbTransaction) As Integer
			Return Update(i_depriciationcalculation, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(i_depriciationcalculation, Nothing, transaction, connectionStringName)
		End Function
		
		Public Shared Function Update(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, criteria As String) As Integer
			Return Update(i_depriciationcalculation, criteria, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, criteria As String, connectionStringName As String) As Integer
			Return Update(i_depriciationcalculation, criteria, Nothing, connectionStringName)
		End Function
		
		Public Shared Function Update(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, criteria As String, transaction As DbTransaction) As Integer
			Return Update(i_depriciationcalculation, criteria, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim sql As New StringBuilder
			
			If i_depriciationcalculation.ItemId.HasValue Then
				' At this point the builder holds only set-list text, so non-empty means an
				' earlier assignment exists and needs a separating comma. This is also why the
				' update prefix is inserted later rather than first.
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("ItemId = {0}", db.BuildParameterName("ItemId"))
			End If
			
			If i_depriciationcalculation.OrgElementID.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("OrgElementID = {0}", db.BuildParameterName("OrgElementID"))
			End If
			
			If i_depriciationcalculation.DepreciationMonth.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("DepreciationMonth = {0}", db.BuildParameterName("DepreciationMonth"))
			End If
			
			If i_depriciationcalculation.FinancialYearId.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("FinancialYearId = {0}", db.BuildParameterName("FinancialYearId"))
			End If
			
			If i_depriciationcalculation.PurchaseDate.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("PurchaseDate = {0}", db.BuildParameterName("PurchaseDate"))
			End If
			
			If i_depriciationcalculation.InventoryCategoryId.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("InventoryCategoryId = {0}", db.BuildParameterName("InventoryCategoryId"))
			End If
			
			If i_depriciationcalculation.Percentage.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
			End If
			
			If i_depriciationcalculation.ActualValue.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("ActualValue = {0}", db.BuildParameterName("ActualValue"))
			End If
			
			If i_depriciationcalculation.Depriciation.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("Depriciation = {0}", db.BuildParameterName("Depriciation"))
			End If
			
			If i_depriciationcalculation.BookValue.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("BookValue = {0}", db.BuildParameterName("BookValue"))
			End If
			
			If i_depriciationcalculation.CreatedBy.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			
			If i_depriciationcalculation.CreatedOn.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			
			If i_depriciationcalculation.LastModifiedBy.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			
			If i_depriciationcalculation.LastModifiedOn.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			
			If i_depriciationcalculation.InitialCost.HasValue Then
				If String.IsNullOrEmpty(sql.ToString()) = False Then
					sql.Append(", ")
				End If
				sql.AppendFormat("InitialCost = {0}", db.BuildParameterName("InitialCost"))
			End If
			
			' With no assignments there is no valid statement to run, so 0 is returned as "no rows
			' affected" without contacting the database.
			If sql.Length = 0 Then
				Return 0
			End If

			' criteria is appended verbatim as SQL, so it must be a complete predicate using the
			' table's column names and it carries no parameters. Every row it matches receives the
			' same values.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  DepriciationCalculationId = {0}", db.BuildParameterName("DepriciationCalculationId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			
			' The prefix is added only now because the comma logic above relies on the builder
			' starting empty.
			sql.Insert(0, "update i_DepriciationCalculation set ")
			
			Dim cmd As DbCommand = db.GetSqlStringCommand(sql.ToString())
			
			' Parameters are added under exactly the same HasValue conditions as the set list, so
			' every placeholder has a value and no unused parameter is sent. Changing one
			' condition without the other leaves the command text and its parameters out of step.
			If i_depriciationcalculation.ItemId.HasValue Then
				' Integer.MinValue is the marker for writing NULL to this column, because a
				' Nothing value already means "leave the column unchanged".
				If i_depriciationcalculation.ItemId.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, i_depriciationcalculation.ItemId)
				End If
			End If
			
			If i_depriciationcalculation.OrgElementID.HasValue Then
				If i_depriciationcalculation.OrgElementID.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("OrgElementID"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("OrgElementID"), DbType.Int32, i_depriciationcalculation.OrgElementID)
				End If
			End If
			
			If i_depriciationcalculation.DepreciationMonth.HasValue Then
				If i_depriciationcalculation.DepreciationMonth.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("DepreciationMonth"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("DepreciationMonth"), DbType.DateTime, i_depriciationcalculation.DepreciationMonth)
				End If
			End If
			
			If i_depriciationcalculation.FinancialYearId.HasValue Then
				If i_depriciationcalculation.FinancialYearId.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("FinancialYearId"), DbType.Int32, i_depriciationcalculation.FinancialYearId)
				End If
			End If
			
			If i_depriciationcalculation.PurchaseDate.HasValue Then
				If i_depriciationcalculation.PurchaseDate.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("PurchaseDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("PurchaseDate"), DbType.DateTime, i_depriciationcalculation.PurchaseDate)
				End If
			End If
			
			If i_depriciationcalculation.InventoryCategoryId.HasValue Then
				If i_depriciationcalculation.InventoryCategoryId.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, i_depriciationcalculation.InventoryCategoryId)
				End If
			End If
			
			If i_depriciationcalculation.Percentage.HasValue Then
				' Decimal columns use Decimal.MinValue as the same NULL marker, and date columns
				' use DateTime.MinValue.
				If i_depriciationcalculation.Percentage.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Percentage"), DbType.Decimal, i_depriciationcalculation.Percentage)
				End If
			End If
			
			If i_depriciationcalculation.ActualValue.HasValue Then
				If i_depriciationcalculation.ActualValue.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ActualValue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ActualValue"), DbType.Decimal, i_depriciationcalculation.ActualValue)
				End If
			End If
			
			If i_depriciationcalculation.Depriciation.HasValue Then
				If i_depriciationcalculation.Depriciation.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("Depriciation"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Depriciation"), DbType.Decimal, i_depriciationcalculation.Depriciation)
				End If
			End If
			
			If i_depriciationcalculation.BookValue.HasValue Then
				If i_depriciationcalculation.BookValue.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("BookValue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("BookValue"), DbType.Decimal, i_depriciationcalculation.BookValue)
				End If
			End If
			
			If i_depriciationcalculation.CreatedBy.HasValue Then
				If i_depriciationcalculation.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, i_depriciationcalculation.CreatedBy)
				End If
			End If
			
			If i_depriciationcalculation.CreatedOn.HasValue Then
				If i_depriciationcalculation.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_depriciationcalculation.CreatedOn)
				End If
			End If
			
			If i_depriciationcalculation.LastModifiedBy.HasValue Then
				If i_depriciationcalculation.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_depriciationcalculation.LastModifiedBy)
				End If
			End If
			
			If i_depriciationcalculation.LastModifiedOn.HasValue Then
				If i_depriciationcalculation.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_depriciationcalculation.LastModifiedOn)
				End If
			End If
			
			If i_depriciationcalculation.InitialCost.HasValue Then
				If i_depriciationcalculation.InitialCost.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("InitialCost"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("InitialCost"), DbType.Decimal, i_depriciationcalculation.InitialCost)
				End If
			End If
			
			' The key parameter is added only when the where clause above uses it. Its value is
			' taken from the model, so an update by key needs DepriciationCalculationId filled in
			' on the object.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("DepriciationCalculationId"), DbType.Int32, i_depriciationcalculation.DepriciationCalculationId)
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
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function
		#End Region
		
		#Region "Delete Method(s)"
		''' <summary>
		''' Entity overloads delete by the model's DepriciationCalculationId. Criteria overloads
		''' pass Nothing for the model and delete every row matching the predicate.
		''' </summary>
		Public Shared Function Delete(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation) As Integer
			Return Delete(i_depriciationcalculation, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Delete(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, transaction As DbTransaction) As Integer
			Return Delete(i_depriciationcalculation, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Delete(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(i_depriciationcalculation, Nothing, transaction, connectionStringName)
		End Function
		
		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Returns the number of rows deleted. Either criteria must be non-empty or the model must
		''' be supplied, because the key branch reads DepriciationCalculationId from it; a Nothing
		''' model with empty criteria fails before the command runs. Only DepriciationCalculationId
		''' is read from the model, so its other property values make no difference.
		''' </summary>
		Public Shared Function Delete(i_depriciationcalculation As Pelravia.Bank.Model.i_DepriciationCalculation, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
			Dim sql As New StringBuilder
			sql.AppendFormat("delete from i_DepriciationCalculation")
			' An empty criteria string falls back to the key match rather than producing an
			' unfiltered delete.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where DepriciationCalculationId =  {0}", db.BuildParameterName("DepriciationCalculationId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			
			cmd = db.GetSqlStringCommand(sql.ToString())
			
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("DepriciationCalculationId"), DbType.Int32, i_depriciationcalculation.DepriciationCalculationId)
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
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function
		#End Region
		
		#Region "Select Method(s)"
		''' <summary>
		''' Returns all rows when criteria is empty, otherwise the rows matching the raw predicate.
		''' For example, criteria "ItemId = 7" runs select * from i_DepriciationCalculation where
		''' ItemId = 7. No matching rows gives an empty list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.Bank.Model.i_DepriciationCalculation)
			Dim sql As String = "select * from i_DepriciationCalculation"
			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " & criteria
			End If
			
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dataReader As DbDataReader = Nothing
			Try
				' ExecuteReader returns an IDataReader; the cast to DbDataReader lets BuildList
				' use it. Closing the reader in Finally also releases the connection the reader
				' holds.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				' The list is fully built before Return completes, so closing the reader in
				' Finally loses no data.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function
		
		''' <summary>
		''' Passing two empty strings selects every row from the default database.
		''' </summary>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.i_DepriciationCalculation)
			Return Retrieve(String.Empty, String.Empty)
		End Function
		
		Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.i_DepriciationCalculation)
			Return Retrieve(criteria, String.Empty)
		End Function
		
		''' <summary>
		''' The key is formatted straight into the criteria; for example, 42 gives where
		''' DepriciationCalculationId = 42. Nothing is returned when no row matches, and only the
		''' first row is used if several did.
		''' </summary>
		Public Shared Function RetrieveByKey(depriciationcalculationid As Integer, connectionStringName As String) As Pelravia.Bank.Model.i_DepriciationCalculation
			Dim i_depriciationcalculationList As List(Of Pelravia.Bank.Model.i_DepriciationCalculation) = Retrieve(String.Format("DepriciationCalculationId = {0}", depriciationcalculationid), connectionStringName)
			If (i_depriciationcalculationList.Count = 0) Then
				Return Nothing
			End If
			Return i_depriciationcalculationList(0)
		End Function
		
		Public Shared Function RetrieveByKey(depriciationcalculationid As Integer) As Pelravia.Bank.Model.i_DepriciationCalculation
			Return RetrieveByKey(depriciationcalculationid, String.Empty)
		End Function
		#End Region
		
		#Region "Helper Method(s)"
		''' <summary>
		''' Reads the reader forward to its end, creating one model per row. Every column named
		''' below must be present in the result set or the name lookup throws. A NULL column leaves
		''' that property unassigned on the new object.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.i_DepriciationCalculation)
			Dim result As New List(Of Pelravia.Bank.Model.i_DepriciationCalculation)()
			Dim entity As Pelravia.Bank.Model.i_DepriciationCalculation
			
			While dataReader.Read()
				entity = New Pelravia.Bank.Model.i_DepriciationCalculation()
				' IsDBNull guards each conversion, because CInt, CDate and CDec cannot convert
				' DBNull.
				If (Not IsDBNull(dataReader("DepriciationCalculationId"))) Then
					entity.DepriciationCalculationId = CInt(dataReader("DepriciationCalculationId"))
				End If
				If (Not IsDBNull(dataReader("ItemId"))) Then
					entity.ItemId = CInt(dataReader("ItemId"))
				End If
				If (Not IsDBNull(dataReader("OrgElementID"))) Then
					entity.OrgElementID = CInt(dataReader("OrgElementID"))
				End If
				If (Not IsDBNull(dataReader("DepreciationMonth"))) Then
					entity.DepreciationMonth = CDate(dataReader("DepreciationMonth"))
				End If
				If (Not IsDBNull(dataReader("FinancialYearId"))) Then
					entity.FinancialYearId = CInt(dataReader("FinancialYearId"))
				End If
				If (Not IsDBNull(dataReader("PurchaseDate"))) Then
					entity.PurchaseDate = CDate(dataReader("PurchaseDate"))
				End If
				If (Not IsDBNull(dataReader("InventoryCategoryId"))) Then
					entity.InventoryCategoryId = CInt(dataReader("InventoryCategoryId"))
				End If
				If (Not IsDBNull(dataReader("Percentage"))) Then
					entity.Percentage = CDec(dataReader("Percentage"))
				End If
				If (Not IsDBNull(dataReader("ActualValue"))) Then
					entity.ActualValue = CDec(dataReader("ActualValue"))
				End If
				If (Not IsDBNull(dataReader("Depriciation"))) Then
					entity.Depriciation = CDec(dataReader("Depriciation"))
				End If
				If (Not IsDBNull(dataReader("BookValue"))) Then
					entity.BookValue = CDec(dataReader("BookValue"))
				End If
				If (Not IsDBNull(dataReader("CreatedBy"))) Then
					entity.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If (Not IsDBNull(dataReader("CreatedOn"))) Then
					entity.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
					entity.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
					entity.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				If (Not IsDBNull(dataReader("InitialCost"))) Then
					entity.InitialCost = CDec(dataReader("InitialCost"))
				End If
				result.Add(entity)
			End While
			
			Return result
		End Function
		
		''' <summary>
		''' Converts by reflection: each public property of the model is read from the row column of
		''' the same name, so the table must contain a column for every property or the row lookup
		''' throws. DBNull becomes Nothing, and other values are assigned as stored, so column types
		''' must match the property's type. An empty table returns Nothing, not an empty list.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.i_DepriciationCalculation)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			
			Dim result As New List(Of Pelravia.Bank.Model.i_DepriciationCalculation)()
			Dim row As DataRow
			Dim entity As New Pelravia.Bank.Model.i_DepriciationCalculation()
			' The property list is fetched once from a throwaway instance and reused for every
			' row.
			Dim properties As PropertyInfo() = entity.GetType().GetProperties()
			
			Dim i As Integer = 0
			Do While i < dt.Rows.Count
				row = dt.Rows(i)
				' A new object is created per row, because reusing one would make every list entry
				' the same instance holding the last row's values.
				entity = New Pelravia.Bank.Model.i_DepriciationCalculation()
				For i1 As Integer = 0 To properties.Length - 1
					Dim prop As PropertyInfo = properties(i1)
					If (row(prop.Name) Is DBNull.Value) Then
						prop.SetValue(entity, Nothing, Nothing)
					Else
						prop.SetValue(entity, row(prop.Name), Nothing)
					End If
				Next
				result.Add(entity)
				i += 1
			Loop
			
			entity = Nothing
			properties = Nothing
			
			Return result
		End Function
		
		''' <summary>
		''' Builds a DataTable with one column per public property of the first item's type and one
		''' row per item. An empty list returns Nothing, so callers must check before using the
		''' table.
		''' </summary>
		Public Shared Function ToDataTable(i_depriciationcalculationList As List(Of Pelravia.Bank.Model.i_DepriciationCalculation)) As DataTable
			If i_depriciationcalculationList.Count = 0 Then
				Return Nothing
			End If
			
			' Column definitions come from the first element only, so every item is read through
			' that same property list.
			Dim properties As PropertyInfo() = i_depriciationcalculationList(0).GetType().GetProperties()
			Dim result As New DataTable()
			Dim row As DataRow
			Dim entity As Pelravia.Bank.Model.i_DepriciationCalculation
			
			Dim i As Integer = 0
			Do While i < properties.Length
				Dim prop As PropertyInfo = properties(i)
				' DataColumn cannot use Nullable(Of T), so the underlying type name is cut out of
				' the type's string form. System.Nullable`1[System.Int32] becomes [System.Int32]
				' after Substring, then System.Int32 once the brackets are removed, and
				' Type.GetType resolves it case-insensitively without throwing.
				If prop.PropertyType.IsGenericType Then
					result.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					result.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
				End If
				i += 1
			Loop
			
			i = 0
			Do While i < i_depriciationcalculationList.Count
				entity = i_depriciationcalculationList(i)
				row = result.NewRow()
				
				For j As Integer = 0 To properties.Length - 1
					Dim prop As PropertyInfo = properties(j)
					' Nothing values, such as an unset nullable property, are written as DBNull,
					' which is the DataTable's marker for a missing value.
					If prop.GetValue(entity, Nothing) Is Nothing Then
						row(prop.Name) = DBNull.Value
					Else
						row(prop.Name) = prop.GetValue(entity, Nothing)
					End If
				Next
				
				result.Rows.Add(row)
				i += 1
			Loop
			
			row = Nothing
			properties = Nothing
			
			Return result
		End Function
		#End Region
		
	End Class
End Namespace
