Option Strict On
Option Explicit On

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System
Imports System.Collections
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.DataAccessLayer.AdDataAccessComponent


Namespace Model

	'************************************************************************
	'	class to manage the data in table g_YearEndLog
	'***************************************************************************
	Public Class g_YearEndLog
		Inherits AdEntity


		Private _YearEndLogId As Nullable(Of Int32)
		Private _FinancialYearId As Nullable(Of Int32)
		Private _IsCarriedFrdGL As Nullable(Of Boolean)
		Private _IsCarriedFrdCash As Nullable(Of Boolean)
		Private _IsCarriedFrwdExtCtrGL As Nullable(Of Boolean)
		Private _CreatedBy As Nullable(Of Int32)
		Private _CreatedOn As Nullable(Of DateTime)

		'******************************************************************
		' default constructor - assign default value to the class member and initialises the object
		'*********************************************************************
		Public Sub New()
		End Sub

		'******************************************************************
		' parameterized constructor - assign parameter value to the class member and initialises the object
		'***************************************************************************
		Public Sub New(ByVal yearendlogid As Nullable(Of Int32), ByVal financialyearid As Nullable(Of Int32), ByVal iscarriedfrdgl As Nullable(Of Boolean), ByVal iscarriedfrdcash As Nullable(Of Boolean), ByVal iscarriedfrwdextctrgl As Nullable(Of Boolean), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime))
			Me._YearEndLogId = yearendlogid
			Me._FinancialYearId = financialyearid
			Me._IsCarriedFrdGL = iscarriedfrdgl
			Me._IsCarriedFrdCash = iscarriedfrdcash
			Me._IsCarriedFrwdExtCtrGL = iscarriedfrwdextctrgl
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
		End Sub


		'****************************************************************************
		' Property			: YearEndLogId
		' Type				: Int32 (Primary Key)
		'****************************************************************************
		Public Overridable Property YearEndLogId() As Nullable(Of Int32)
			Get
				Return Me._YearEndLogId
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				Me._YearEndLogId = value
			End Set
		End Property


		'****************************************************************************
		' Property			: FinancialYearId
		' Type				: Int32 
		'****************************************************************************
		Public Overridable Property FinancialYearId() As Nullable(Of Int32)
			Get
				Return Me._FinancialYearId
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				Me._FinancialYearId = value
			End Set
		End Property


		'****************************************************************************
		' Property			: IsCarriedFrdGL
		' Type				: Boolean 
		'****************************************************************************
		Public Overridable Property IsCarriedFrdGL() As Nullable(Of Boolean)
			Get
				Return Me._IsCarriedFrdGL
			End Get
			Set(ByVal Value As Nullable(Of Boolean))
				Me._IsCarriedFrdGL = value
			End Set
		End Property


		'****************************************************************************
		' Property			: IsCarriedFrdCash
		' Type				: Boolean 
		'****************************************************************************
		Public Overridable Property IsCarriedFrdCash() As Nullable(Of Boolean)
			Get
				Return Me._IsCarriedFrdCash
			End Get
			Set(ByVal Value As Nullable(Of Boolean))
				Me._IsCarriedFrdCash = value
			End Set
		End Property


		'****************************************************************************
		' Property			: IsCarriedFrwdExtCtrGL
		' Type				: Boolean 
		'****************************************************************************
		Public Overridable Property IsCarriedFrwdExtCtrGL() As Nullable(Of Boolean)
			Get
				Return Me._IsCarriedFrwdExtCtrGL
			End Get
			Set(ByVal Value As Nullable(Of Boolean))
				Me._IsCarriedFrwdExtCtrGL = value
			End Set
		End Property


		'****************************************************************************
		' Property			: CreatedBy
		' Type				: Int32 
		'****************************************************************************
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return Me._CreatedBy
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				Me._CreatedBy = value
			End Set
		End Property


		'****************************************************************************
		' Property			: CreatedOn
		' Type				: DateTime 
		'****************************************************************************
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set(ByVal Value As Nullable(Of DateTime))
				Me._CreatedOn = value
			End Set
		End Property


	End Class

End Namespace

'****************************************************end of class g_YearEndLog *********************************************************
Namespace DataAccessLayer
	Public Class g_WeeklyHolidayDalc

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method insert a record into the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for inserting record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Sub Insert(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday)
			Dim newId As Int32 = 0
			Insert(g_weeklyholiday, Nothing, String.Empty, newId)
		End Sub

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method insert a record into the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for inserting record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Sub Insert(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal connectionStringName As String)
			Dim newId As Int32 = 0
			Insert(g_weeklyholiday, Nothing, connectionStringName, newId)
		End Sub

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method insert a record into the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for inserting record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Sub Insert(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByRef WeeklyHolidayId As Int32)
			Insert(g_weeklyholiday, Nothing, String.Empty, WeeklyHolidayId)
		End Sub

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method insert a record into the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for inserting record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Sub Insert(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal connectionStringName As String, ByRef WeeklyHolidayId As Int32)
			Insert(g_weeklyholiday, Nothing, connectionStringName, WeeklyHolidayId)
		End Sub

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method insert a record into the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for inserting record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Sub Insert(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal transaction As System.Data.Common.DbTransaction, ByRef WeeklyHolidayId As Int32)
			Insert(g_weeklyholiday, transaction, String.Empty, WeeklyHolidayId)
		End Sub

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method insert a record into the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for inserting record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Sub Insert(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
			Dim newId As Int32 = 0
			Insert(g_weeklyholiday, transaction, connectionStringName, newId)
		End Sub

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method insert a record into the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for inserting record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Sub Insert(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal transaction As System.Data.Common.DbTransaction)
			Dim newId As Int32 = 0
			Insert(g_weeklyholiday, transaction, String.Empty, newId)
		End Sub

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method insert a record into the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for inserting record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Sub Insert(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef WeeklyHolidayId As Int32)
			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCmd As DbCommand
			Dim sqlStr As StringBuilder
			Dim objectValue As Object

			sqlStr = New StringBuilder
			sqlStr.Append("insert into g_WeeklyHoliday(")
			sqlStr.Append("[OrgElementId], [WeeklyOffDay], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlStr.Append(") values( ")
			sqlStr.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
			sqlStr.AppendFormat(", {0}", db.BuildParameterName("WeeklyOffDay"))
			sqlStr.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlStr.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlStr.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlStr.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlStr.Append(")")
			sqlStr.Append(" select scope_identity()")

			sqlCmd = db.GetSqlStringCommand(sqlStr.ToString())
			If g_weeklyholiday.OrgElementId.HasValue Then
				objectValue = g_weeklyholiday.OrgElementId
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("OrgElementId"), DbType.Int32, objectValue)
			If g_weeklyholiday.WeeklyOffDay IsNot Nothing Then
				objectValue = g_weeklyholiday.WeeklyOffDay
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("WeeklyOffDay"), DbType.String, objectValue)
			If g_weeklyholiday.CreatedBy.HasValue Then
				objectValue = g_weeklyholiday.CreatedBy
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
			If g_weeklyholiday.CreatedOn.HasValue AndAlso g_weeklyholiday.CreatedOn.Value <> DateTime.MinValue Then
				objectValue = g_weeklyholiday.CreatedOn
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
			If g_weeklyholiday.LastModifiedBy.HasValue Then
				objectValue = g_weeklyholiday.LastModifiedBy
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
			If g_weeklyholiday.LastModifiedOn.HasValue AndAlso g_weeklyholiday.LastModifiedOn.Value <> DateTime.MinValue Then
				objectValue = g_weeklyholiday.LastModifiedOn
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
			Try
				If transaction Is Nothing Then
					WeeklyHolidayId = CInt(db.ExecuteScalar(sqlCmd))
				Else
					WeeklyHolidayId = CInt(db.ExecuteScalar(sqlCmd, transaction))
				End If
			Catch e As Exception
				Throw e
			Finally
				If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
					sqlCmd.Connection.Close()
				End If
			End Try
		End Sub

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method updates a record in the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for updating a record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Update(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday) As Int32
			Return Update(g_weeklyholiday, Nothing, Nothing, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method updates a record in the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for updating a record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Update(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal transaction As System.Data.Common.DbTransaction) As Int32
			Return Update(g_weeklyholiday, Nothing, transaction, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method updates a record in the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for updating a record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Update(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
			Return Update(g_weeklyholiday, Nothing, transaction, connectionStringName)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method updates a record in the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <param name="criteria">Selection criteria for updation</param>
		'	 <remarks> it uses the EntLib data access block for updating a record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Update(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal criteria As String) As Int32
			Return Update(g_weeklyholiday, criteria, Nothing, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method updates a record in the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <param name="criteria">Selection criteria for updation</param>
		'	 <remarks> it uses the EntLib data access block for updating a record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Update(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Update(g_weeklyholiday, criteria, Nothing, connectionStringName)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method updates a record in the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <param name="criteria">Selection criteria for updation</param>
		'	 <remarks> it uses the EntLib data access block for updating a record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Update(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Int32
			Return Update(g_weeklyholiday, criteria, transaction, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method updates a record in the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <param name="criteria">Selection criteria for updation</param>
		'	 <remarks> it uses the EntLib data access block for updating a record in the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Update(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim result As Int32
			Dim sqlCmd As DbCommand
			Dim sqlStr As StringBuilder

			sqlStr = New StringBuilder

			If g_weeklyholiday.OrgElementId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
					sqlStr.Append(", ")
				End If
				sqlStr.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
			End If

			If g_weeklyholiday.WeeklyOffDay IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
					sqlStr.Append(", ")
				End If
				sqlStr.AppendFormat("WeeklyOffDay = {0}", db.BuildParameterName("WeeklyOffDay"))
			End If

			If g_weeklyholiday.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
					sqlStr.Append(", ")
				End If
				sqlStr.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If g_weeklyholiday.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
					sqlStr.Append(", ")
				End If
				sqlStr.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If g_weeklyholiday.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
					sqlStr.Append(", ")
				End If
				sqlStr.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If g_weeklyholiday.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
					sqlStr.Append(", ")
				End If
				sqlStr.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlStr.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlStr.AppendFormat("  where  WeeklyHolidayId = {0}", db.BuildParameterName("WeeklyHolidayId"))
			Else
				sqlStr.AppendFormat(" where {0}", criteria)
			End If
			sqlStr.Insert(0, "update g_WeeklyHoliday set ")

			sqlCmd = db.GetSqlStringCommand(sqlStr.ToString())

			If g_weeklyholiday.OrgElementId IsNot Nothing Then
				If g_weeklyholiday.OrgElementId.Value = Integer.MinValue Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("OrgElementId"), DbType.Int32, g_weeklyholiday.OrgElementId)
				End If
			End If

			If g_weeklyholiday.WeeklyOffDay IsNot Nothing Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("WeeklyOffDay"), DbType.String, g_weeklyholiday.WeeklyOffDay)
			End If

			If g_weeklyholiday.CreatedBy IsNot Nothing Then
				If g_weeklyholiday.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_weeklyholiday.CreatedBy)
				End If
			End If

			If g_weeklyholiday.CreatedOn IsNot Nothing Then
				If g_weeklyholiday.CreatedOn.Value = Date.MinValue Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_weeklyholiday.CreatedOn)
				End If
			End If

			If g_weeklyholiday.LastModifiedBy IsNot Nothing Then
				If g_weeklyholiday.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_weeklyholiday.LastModifiedBy)
				End If
			End If

			If g_weeklyholiday.LastModifiedOn IsNot Nothing Then
				If g_weeklyholiday.LastModifiedOn.Value = Date.MinValue Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_weeklyholiday.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("WeeklyHolidayId"), DbType.Int32, g_weeklyholiday.WeeklyHolidayId)
			End If

			Try
				If transaction Is Nothing Then
					result = db.ExecuteNonQuery(sqlCmd)
				Else
					result = db.ExecuteNonQuery(sqlCmd, transaction)
				End If
			Catch e As Exception
				Throw e
			Finally
				If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
					sqlCmd.Connection.Close()
				End If
			End Try
			Return result
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method deletes a record from the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for deleting a record from the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Delete(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday) As Int32
			Return Delete(g_weeklyholiday, Nothing, Nothing, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method deletes a record from the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for deleting a record from the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Delete(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal transaction As System.Data.Common.DbTransaction) As Int32
			Return Delete(g_weeklyholiday, Nothing, transaction, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method deletes a record from the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <remarks> it uses the EntLib data access block for deleting a record from the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Delete(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
			Return Delete(g_weeklyholiday, Nothing, transaction, connectionStringName)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method deletes a record from the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="criteria">Selection criteria for deletion</param>
		'	 <remarks> it uses the EntLib data access block for deleting a record from the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Delete(ByVal criteria As String) As Int32
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method deletes a record from the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="criteria">Selection criteria for deletion</param>
		'	 <remarks> it uses the EntLib data access block for deleting a record from the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method deletes a record from the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="criteria">Selection criteria for deletion</param>
		'	 <remarks> it uses the EntLib data access block for deleting a record from the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method deletes a record from the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="g_weeklyholiday">Entity of g_WeeklyHoliday type</param>
		'	 <param name="criteria">Selection criteria for deletion</param>
		'	 <remarks> it uses the EntLib data access block for deleting a record from the table </remarks>
		'********************************************************************************************************************************************
		Public Shared Function Delete(ByVal g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim result As Int32
			Dim sqlCmd As DbCommand
			Dim sqlStr As StringBuilder

			sqlStr = New StringBuilder
			sqlStr.AppendFormat("delete from g_WeeklyHoliday")
			If String.IsNullOrEmpty(criteria) Then
				sqlStr.AppendFormat(" where WeeklyHolidayId =  {0}", db.BuildParameterName("WeeklyHolidayId"))
			Else
				sqlStr.AppendFormat(" where {0}", criteria)
			End If
			sqlCmd = db.GetSqlStringCommand(sqlStr.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("WeeklyHolidayId"), DbType.Int32, g_weeklyholiday.WeeklyHolidayId)
			End If
			Try
				If transaction Is Nothing Then
					result = db.ExecuteNonQuery(sqlCmd)
				Else
					result = db.ExecuteNonQuery(sqlCmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
					sqlCmd.Connection.Close()
				End If
			End Try
			Return result
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method retrieves records from the g_WeeklyHoliday
		'	 </Summary>
		'	 <param name="criteria">Selection criteria for retrieving data</param>
		'	 <remarks> it uses the EntLib data access block for retrieving records from the table </remarks>
		'********************************************************************************************************************************************
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)
			Dim sqlString As String
			Dim dataReader As DbDataReader
			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database

			sqlString = "select * from g_WeeklyHoliday"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlString &= " where " & criteria
			End If
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			dataReader = Nothing
			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlString), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method retrieves all records from the g_WeeklyHoliday
		'	 </Summary>
		'	 <remarks> it uses the EntLib data access block for retrieving records from the table </remarks>
		'********************************************************************************************************************************************
		Public Overloads Shared Function Retrieve() As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method retrieves records from the g_WeeklyHoliday
		'	 </Summary>
		'	 <remarks> it uses the EntLib data access block for retrieving records from the table </remarks>
		'********************************************************************************************************************************************
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)
			Return Retrieve(criteria, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method retrieves a record from the g_WeeklyHoliday based on its key
		'	 </Summary>
		'	 <remarks> it uses the EntLib data access block for retrieving records from the table </remarks>
		'********************************************************************************************************************************************
		Public Overloads Shared Function RetrieveByKey(ByVal weeklyholidayid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.g_WeeklyHoliday
			Dim _g_WeeklyHolidayList As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)
			_g_WeeklyHolidayList = Retrieve(String.Format("WeeklyHolidayId = {0}", weeklyholidayid), connectionStringName)
			If _g_WeeklyHolidayList.Count = 0 Then
				Return Nothing
			Else
				Return _g_WeeklyHolidayList(0)
			End If
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method retrieves a record from the g_WeeklyHoliday based on its key
		'	 </Summary>
		'	 <remarks> it uses the EntLib data access block for retrieving records from the table </remarks>
		'********************************************************************************************************************************************
		Public Overloads Shared Function RetrieveByKey(ByVal weeklyholidayid As Int32) As Pelravia.Bank.Model.g_WeeklyHoliday
			Return RetrieveByKey(weeklyholidayid, String.Empty)
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method builds a list of g_WeeklyHoliday entity
		' </Summary>
		' <param name="dataReader"> dataReader containing the rows of the table </param>
		' <remarks> It uses the DbDataReader to build the list of entity of g_WeeklyHoliday</remarks>
		'********************************************************************************************************************************************
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)
			Dim _g_WeeklyHolidayList As New System.Collections.Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)
			Dim _g_WeeklyHoliday As Pelravia.Bank.Model.g_WeeklyHoliday
			While dataReader.Read()
				_g_WeeklyHoliday = New Pelravia.Bank.Model.g_WeeklyHoliday
				If (Not IsDBNull(dataReader("WeeklyHolidayId"))) Then _g_WeeklyHoliday.WeeklyHolidayId = CInt(dataReader("WeeklyHolidayId"))
				If (Not IsDBNull(dataReader("OrgElementId"))) Then _g_WeeklyHoliday.OrgElementId = CInt(dataReader("OrgElementId"))
				If (Not IsDBNull(dataReader("WeeklyOffDay"))) Then _g_WeeklyHoliday.WeeklyOffDay = CStr(dataReader("WeeklyOffDay"))
				If (Not IsDBNull(dataReader("CreatedBy"))) Then _g_WeeklyHoliday.CreatedBy = CInt(dataReader("CreatedBy"))
				If (Not IsDBNull(dataReader("CreatedOn"))) Then _g_WeeklyHoliday.CreatedOn = CDate(dataReader("CreatedOn"))
				If (Not IsDBNull(dataReader("LastModifiedBy"))) Then _g_WeeklyHoliday.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If (Not IsDBNull(dataReader("LastModifiedOn"))) Then _g_WeeklyHoliday.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

				_g_WeeklyHolidayList.Add(_g_WeeklyHoliday)
			End While
			Return _g_WeeklyHolidayList
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method builds a list of g_WeeklyHoliday entity
		' </Summary>
		' <param name="dt"> DataTable object containing the columns of the required entity </param>
		'********************************************************************************************************************************************
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim g_weeklyholidayList As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)
			g_weeklyholidayList = New Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)
			Dim g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday
			Dim row As DataRow
			g_weeklyholiday = New Pelravia.Bank.Model.g_WeeklyHoliday
			Dim propertyCollection() As System.Reflection.PropertyInfo = g_weeklyholiday.GetType.GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)
				g_weeklyholiday = New Pelravia.Bank.Model.g_WeeklyHoliday
				For Each _propertyInfo As System.Reflection.PropertyInfo In propertyCollection
					If row(_propertyInfo.Name) Is DBNull.Value Then
						_propertyInfo.SetValue(g_weeklyholiday, Nothing, Nothing)
					Else
						_propertyInfo.SetValue(g_weeklyholiday, row(_propertyInfo.Name), Nothing)
					End If
				Next
				g_weeklyholidayList.Add(g_weeklyholiday)
			Next
			g_weeklyholiday = Nothing
			propertyCollection = Nothing
			Return g_weeklyholidayList
		End Function

		'********************************************************************************************************************************************
		' <Summary> 
		'		This method returns a System.Data.DataTable from a list of g_WeeklyHoliday Entity
		' </Summary>
		'	 <param name="g_weeklyholidayList"> list of g_WeeklyHoliday object </param>
		'	 <remarks>Uses reflection to access property and its value</remarks>
		'********************************************************************************************************************************************
		Public Shared Function ToDataTable(ByVal g_weeklyholidayList As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_WeeklyHoliday)) As DataTable
			If g_weeklyholidayList.Count = 0 Then
				Return Nothing
			End If

			Dim propertyCollection() As System.Reflection.PropertyInfo
			Dim g_weeklyholiday As Pelravia.Bank.Model.g_WeeklyHoliday
			propertyCollection = g_weeklyholidayList.Item(0).GetType().GetProperties()
			Dim i As Integer
			Dim dt As DataTable
			Dim row As DataRow
			dt = New DataTable()
			i = 0
			While (i < propertyCollection.Length)
				If propertyCollection(i).PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(propertyCollection(i).Name, Type.GetType(propertyCollection(i).PropertyType.ToString().Substring(propertyCollection(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(propertyCollection(i).Name, propertyCollection(i).PropertyType))
				End If
				i += 1
			End While
			i = 0
			While (i < g_weeklyholidayList.Count)
				g_weeklyholiday = g_weeklyholidayList.Item(i)
				row = dt.NewRow()
				For Each propertyInfo As System.Reflection.PropertyInfo In propertyCollection
					If (propertyInfo.GetValue(g_weeklyholiday, Nothing) Is Nothing) Then
						row(propertyInfo.Name) = DBNull.Value
					Else
						row(propertyInfo.Name) = propertyInfo.GetValue(g_weeklyholiday, Nothing)
					End If
				Next
				dt.Rows.Add(row)
				i += 1
			End While
			row = Nothing
			propertyCollection = Nothing
			Return dt
		End Function

	End Class
End Namespace

'****************************************************************************************************************************
'End of Class - g_WeeklyHolidayDalc
'****************************************************************************************************************************
