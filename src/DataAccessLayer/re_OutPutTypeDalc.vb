#Region "Namespace Reference"

Imports System
Imports System.Data
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
''' <summary>
''' The Dalc class for re_OutPutType table
''' </summary>
Public Class re_OutPutTypeDalc
	''' <summary>
	''' The method is used to add Record to the database table - re_OutPutType
	''' </summary>
	''' <returns>Nothing</returns>
	Public Shared Sub Insert(ByVal re_outputtype As re_OutPutType)
		Dim OPTypeId As Integer = 0
		Insert(re_outputtype, Nothing, String.Empty, OPTypeId)
	End Sub
	''' <summary>
	''' The method is used to add Record to the database table - re_OutPutType
	''' </summary>
	''' <returns>Nothing</returns>
	Public Shared Sub Insert(ByVal re_outputtype As re_OutPutType, ByVal connectionStringName As String)
		Dim OPTypeId As Integer = 0
		Insert(re_outputtype, Nothing, connectionStringName, OPTypeId)
	End Sub
	''' <summary>
	''' The method is used to add Record to the database table - re_OutPutType
	''' </summary>
	''' <returns>Nothing</returns>
	Public Shared Sub Insert(ByVal re_outputtype As re_OutPutType, ByRef OPTypeId As Integer)
		Insert(re_outputtype, Nothing, String.Empty, OPTypeId)
	End Sub
	''' <summary>
	''' The method is used to add Record to the database table - re_OutPutType
	''' </summary>
	''' <returns>Nothing</returns>
	Public Shared Sub Insert(ByVal re_outputtype As re_OutPutType, ByVal connectionStringName As String, ByRef OPTypeId As Integer)
		Insert(re_outputtype, Nothing, connectionStringName, OPTypeId)
	End Sub
	''' <summary>
	''' The method is used to add Record to the database table - re_OutPutType
	''' </summary>
	''' <returns>Nothing</returns>
	Public Shared Sub Insert(ByVal re_outputtype As re_OutPutType, ByVal transaction As System.Data.Common.DbTransaction, ByRef OPTypeId As Integer)
		Insert(re_outputtype, transaction, String.Empty, OPTypeId)
	End Sub
	''' <summary>
	''' The method is used to add Record to the database table - re_OutPutType
	''' </summary>
	''' <returns>Nothing</returns>
	Public Shared Sub Insert(ByVal re_outputtype As re_OutPutType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
		Dim OPTypeId As Integer = 0
		Insert(re_outputtype, transaction, connectionStringName, OPTypeId)
	End Sub
	''' <summary>
	''' The method is used to add Record to the database table - re_OutPutType
	''' </summary>
	''' <returns>Nothing</returns>
	Public Shared Sub Insert(ByVal re_outputtype As re_OutPutType, ByVal transaction As System.Data.Common.DbTransaction)
		Dim OPTypeId As Integer = 0
		Insert(re_outputtype, transaction, String.Empty, OPTypeId)
	End Sub
	''' <summary>
	''' The method is used to add Record to the database table - re_OutPutType
	''' </summary>
	''' <returns>Nothing</returns>
	Public Shared Sub Insert(ByVal re_outputtype As re_OutPutType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef OPTypeId As Integer)

		Dim db As Database = Nothing

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = Nothing
		Dim paramValue As Object = Nothing
		Dim cmdText As New StringBuilder()

		cmdText.Append("insert into re_OutPutType(")
		cmdText.Append("[Code], [Name], [FirstLedger], [FirstTransactionTypeId], [SecondLedger], [SecondTransactionTypeId], [Remarks], [IsActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		cmdText.Append(") values( ")
		cmdText.AppendFormat("{0}", db.BuildParameterName("Code"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("Name"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("FirstLedger"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("FirstTransactionTypeId"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("SecondLedger"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("SecondTransactionTypeId"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("IsActive"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		cmdText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		cmdText.Append(")")
		cmdText.Append(" select scope_identity()")

		cmd = db.GetSqlStringCommand(cmdText.ToString())


		If re_outputtype.Code IsNot Nothing Then
			paramValue = re_outputtype.Code
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Code"), System.Data.DbType.String, paramValue)


		If re_outputtype.Name IsNot Nothing Then
			paramValue = re_outputtype.Name
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Name"), System.Data.DbType.String, paramValue)


		If re_outputtype.FirstLedger IsNot Nothing Then
			paramValue = re_outputtype.FirstLedger
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("FirstLedger"), System.Data.DbType.String, paramValue)


		If re_outputtype.FirstTransactionTypeId IsNot Nothing Then
			paramValue = re_outputtype.FirstTransactionTypeId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("FirstTransactionTypeId"), System.Data.DbType.Int32, paramValue)


		If re_outputtype.SecondLedger IsNot Nothing Then
			paramValue = re_outputtype.SecondLedger
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("SecondLedger"), System.Data.DbType.String, paramValue)


		If re_outputtype.SecondTransactionTypeId IsNot Nothing Then
			paramValue = re_outputtype.SecondTransactionTypeId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("SecondTransactionTypeId"), System.Data.DbType.Int32, paramValue)


		If re_outputtype.Remarks IsNot Nothing Then
			paramValue = re_outputtype.Remarks
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Remarks"), System.Data.DbType.String, paramValue)


		If re_outputtype.IsActive IsNot Nothing Then
			paramValue = re_outputtype.IsActive
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("IsActive"), System.Data.DbType.Boolean, paramValue)


		If re_outputtype.CreatedBy IsNot Nothing Then
			paramValue = re_outputtype.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, paramValue)


		If re_outputtype.CreatedOn IsNot Nothing AndAlso re_outputtype.CreatedOn.Value <> DateTime.MinValue Then
			paramValue = re_outputtype.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, paramValue)


		If re_outputtype.LastModifiedBy IsNot Nothing Then
			paramValue = re_outputtype.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, paramValue)


		If re_outputtype.LastModifiedOn IsNot Nothing AndAlso re_outputtype.LastModifiedOn.Value <> DateTime.MinValue Then
			paramValue = re_outputtype.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, paramValue)

        Try
            If transaction Is Nothing Then
                OPTypeId = db.ExecuteScalar(cmd)
            Else
                OPTypeId = db.ExecuteScalar(cmd, transaction)
            End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
        End Try

    End Sub
    ''' <summary>
    ''' The method is used to update Record to the database table - re_OutPutType
    ''' </summary>
    ''' <returns>Number Of Rows Affected</returns>
    Public Shared Function Update(ByVal re_outputtype As re_OutPutType) As Integer
        Dim numRowsEffected As Integer = Update(re_outputtype, Nothing, Nothing, String.Empty)

        Return numRowsEffected

	End Function
	''' <summary>
	''' The method is used to update Record to the database table - re_OutPutType
	''' </summary>
	''' <returns>Number Of Rows Affected</returns>
	Public Shared Function Update(ByVal re_outputtype As re_OutPutType, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Dim numRowsEffected As Integer = Update(re_outputtype, Nothing, transaction, String.Empty)

		Return numRowsEffected

	End Function

    ''' <summary>
    ''' This method is used to update Records to the database table - re_OutPutType
    ''' </summary>
    ''' <returns>Number Of Rows Affected</returns>
    Public Shared Function Update(ByVal re_outputtype As re_OutPutType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim numRowsEffected As Integer = Update(re_outputtype, Nothing, transaction, connectionStringName)

        Return numRowsEffected

    End Function
	''' <summary>
	''' This method is used to update Records to the database table - re_OutPutType
	''' </summary>
	''' <returns>Number Of Rows Affected</returns>
	Public Shared Function Update(ByVal re_outputtype As re_OutPutType, ByVal criteria As String) As Integer
		Dim numRowsEffected As Integer = Update(re_outputtype, criteria, Nothing, String.Empty)

		Return numRowsEffected

	End Function
	''' <summary>
	''' This method is used to update Records to the database table - re_OutPutType
	''' </summary>
	''' <returns>Number Of Rows Affected</returns>
	Public Shared Function Update(ByVal re_outputtype As re_OutPutType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim numRowsEffected As Integer = Update(re_outputtype, criteria, Nothing, connectionStringName)

		Return numRowsEffected

	End Function
	''' <summary>
	''' This method is used to update Records to the database table - re_OutPutType
	''' </summary>
	''' <returns>Number Of Rows Affected</returns>
	Public Shared Function Update(ByVal re_outputtype As re_OutPutType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Dim numRowsEffected As Integer = Update(re_outputtype, criteria, transaction, String.Empty)

		Return numRowsEffected

	End Function


    ''' <summary>
    ''' This method is used to update record(s) on re_OutPutType table
    ''' </summary>
    ''' <param name="re_outputtype">Model to perform action on</param>
    ''' <returns>affected rows</returns>
    Public Shared Function Update(ByVal re_outputtype As re_OutPutType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer


		Dim numOfRowsaffected As Integer
		Dim db As Database = Nothing

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = Nothing

		'started building CommandText
		Dim cmdText As New StringBuilder()

		If re_outputtype.Code IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("Code = {0}", db.BuildParameterName("Code"))

		End If

		If re_outputtype.Name IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("Name = {0}", db.BuildParameterName("Name"))

		End If

		If re_outputtype.FirstLedger IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("FirstLedger = {0}", db.BuildParameterName("FirstLedger"))

		End If

		If re_outputtype.FirstTransactionTypeId IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("FirstTransactionTypeId = {0}", db.BuildParameterName("FirstTransactionTypeId"))

		End If

		If re_outputtype.SecondLedger IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("SecondLedger = {0}", db.BuildParameterName("SecondLedger"))

		End If

		If re_outputtype.SecondTransactionTypeId IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("SecondTransactionTypeId = {0}", db.BuildParameterName("SecondTransactionTypeId"))

		End If

		If re_outputtype.Remarks IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))

		End If

		If re_outputtype.IsActive IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))

		End If

		If re_outputtype.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

		End If

		If re_outputtype.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

		End If

		If re_outputtype.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

		End If

		If re_outputtype.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(cmdText.ToString()) Then
				cmdText.Append(", ")
			End If
			cmdText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

		End If

		If cmdText.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			cmdText.AppendFormat("  where  OPTypeId = {0}", db.BuildParameterName("OPTypeId"))
		Else
			cmdText.AppendFormat(" where {0}", criteria)
		End If

		cmdText.Insert(0, "update re_OutPutType set ")

		cmd = db.GetSqlStringCommand(cmdText.ToString())

		If re_outputtype.Code IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Code"), System.Data.DbType.String, re_outputtype.Code)
		End If
		If re_outputtype.Name IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Name"), System.Data.DbType.String, re_outputtype.Name)
		End If
		If re_outputtype.FirstLedger IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("FirstLedger"), System.Data.DbType.String, re_outputtype.FirstLedger)
		End If
		If re_outputtype.FirstTransactionTypeId IsNot Nothing Then
			If re_outputtype.FirstTransactionTypeId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("FirstTransactionTypeId"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("FirstTransactionTypeId"), System.Data.DbType.Int32, re_outputtype.FirstTransactionTypeId)
			End If
		End If
		If re_outputtype.SecondLedger IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("SecondLedger"), System.Data.DbType.String, re_outputtype.SecondLedger)
		End If
		If re_outputtype.SecondTransactionTypeId IsNot Nothing Then
			If re_outputtype.SecondTransactionTypeId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("SecondTransactionTypeId"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("SecondTransactionTypeId"), System.Data.DbType.Int32, re_outputtype.SecondTransactionTypeId)
			End If
		End If
		If re_outputtype.Remarks IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), System.Data.DbType.String, re_outputtype.Remarks)
		End If
		If re_outputtype.IsActive IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("IsActive"), System.Data.DbType.Boolean, re_outputtype.IsActive)
		End If
		If re_outputtype.CreatedBy IsNot Nothing Then
			If re_outputtype.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, re_outputtype.CreatedBy)
			End If
		End If
		If re_outputtype.CreatedOn IsNot Nothing Then
			If re_outputtype.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, re_outputtype.CreatedOn)
			End If
		End If
		If re_outputtype.LastModifiedBy IsNot Nothing Then
			If re_outputtype.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, re_outputtype.LastModifiedBy)
			End If
		End If
		If re_outputtype.LastModifiedOn IsNot Nothing Then
			If re_outputtype.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, re_outputtype.LastModifiedOn)
			End If
		End If
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("OPTypeId"), System.Data.DbType.Int32, re_outputtype.OPTypeId)
		End If

		Try
			If transaction Is Nothing Then
				numOfRowsaffected = db.ExecuteNonQuery(cmd)
			Else
				numOfRowsaffected = db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try

		Return numOfRowsaffected
	End Function

	''' <summary>
	''' This method is used to delete Record of re_OutPutType table
	''' </summary>
	''' <param name="re_outputtype">Model to perform action on</param>
	''' <returns>affected rows</returns>
	Public Shared Function Delete(ByVal re_outputtype As re_OutPutType) As Integer

		Dim numRowsEffected As Integer = Delete(re_outputtype, Nothing, Nothing, String.Empty)
		Return numRowsEffected

	End Function
	''' <summary>
	''' This method is used to delete Record of re_OutPutType table
	''' </summary>
	''' <returns>affected rows</returns>
	Public Shared Function Delete(ByVal re_outputtype As re_OutPutType, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Dim numRowsEffected As Integer = Delete(re_outputtype, Nothing, transaction, String.Empty)
		Return numRowsEffected

	End Function

	''' <summary>
	''' This method is used to delete Record of re_OutPutType table
	''' </summary>
	''' <returns>affected rows</returns>
	Public Shared Function Delete(ByVal re_outputtype As re_OutPutType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Dim numRowsEffected As Integer = Delete(re_outputtype, Nothing, transaction, connectionStringName)
		Return numRowsEffected

	End Function
	''' <summary>
	''' This method is used to delete Record of re_OutPutType table
	''' </summary>
	''' <returns>affected rows</returns>
	Public Shared Function Delete(ByVal criteria As String) As Integer

		Dim numRowsEffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
		Return numRowsEffected

	End Function
	''' <summary>
	''' This method is used to delete Record of re_OutPutType table
	''' </summary>
	''' <returns>affected rows</returns>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Dim numRowsEffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
		Return numRowsEffected

	End Function
	''' <summary>
	''' This method is used to delete Record of re_OutPutType table
	''' </summary>
	''' <returns>affected rows</returns>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Dim numRowsEffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
		Return numRowsEffected

	End Function


	''' <summary>
	''' This method is used to delete Record for the database table re_OutPutType
	''' </summary>
	''' <param name="re_outputtype">Model to perform action on</param>
	''' <returns>Affected Rows</returns>
	Public Shared Function Delete(ByVal re_outputtype As re_OutPutType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer


		Dim numOfRowsaffected As Integer
		Dim db As Database = Nothing

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = Nothing

		'started building CommandText
		Dim cmdText As New StringBuilder()

		cmdText.AppendFormat("delete from re_OutPutType")

		If String.IsNullOrEmpty(criteria) Then
			cmdText.AppendFormat(" where OPTypeId =  {0}", db.BuildParameterName("OPTypeId"))
		Else
			cmdText.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(cmdText.ToString())
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("OPTypeId"), System.Data.DbType.Int32, re_outputtype.OPTypeId)
		End If

		Try
			If transaction Is Nothing Then
				numOfRowsaffected = db.ExecuteNonQuery(cmd)
			Else
				numOfRowsaffected = db.ExecuteNonQuery(cmd, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try

		Return numOfRowsaffected

	End Function

	''' <summary>
	''' This method is used to retrieve data from the database table - re_OutPutType
	''' </summary>
	''' <param name="criteria">Criteria to Search</param>
	''' <param name="connectionStringName">Connection String Name to use</param>
	''' <returns>List Containing re_OutPutType objects</returns>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of re_OutPutType)
		Dim db As Database = Nothing

		Dim cmdText As String = "select * from re_OutPutType"
		If Not String.IsNullOrEmpty(criteria) Then
			cmdText = cmdText + " where " + criteria
		End If

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dataReader As DbDataReader = Nothing
		Try
			dataReader = db.ExecuteReader(CommandType.Text, cmdText)

			Return BuildList(dataReader)

		Catch ex As Exception
			Throw ex
		Finally
			If dataReader IsNot Nothing Then
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' This method is used to retrieve data from the database table - re_OutPutType
	''' </summary>
	''' <returns>List Containing re_OutPutType objects</returns>

	Public Shared Function Retrieve() As List(Of re_OutPutType)
		Dim re_outputtypeList As List(Of re_OutPutType) = Retrieve(String.Empty, String.Empty)

		Return re_outputtypeList

	End Function

	''' <summary>
	''' This method is used to retrieve data from the database table - re_OutPutType
	''' </summary>
	''' <returns>List Containing re_OutPutType objects</returns>

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of re_OutPutType)
		Dim re_outputtypeList As List(Of re_OutPutType) = Retrieve(criteria, String.Empty)

		Return re_outputtypeList

	End Function

	''' <summary>
	''' This method is used to retrieve a record from the database table - re_OutPutType
	''' </summary>
	''' <returns>The re_OutPutType object, or Nothing if not found</returns>
	Public Shared Function RetrieveByKey(ByVal optypeid As Integer, ByVal connectionStringName As String) As re_OutPutType
		Dim re_outputtypeList As List(Of re_OutPutType) = Retrieve(String.Format("OPTypeId = {0}", optypeid), connectionStringName)
		Dim re_outputtype As re_OutPutType
		If re_outputtypeList.Count = 0 Then
			re_outputtype = Nothing
		Else
			re_outputtype = re_outputtypeList(0)
		End If

		Return re_outputtype

	End Function

	''' <summary>
	''' This method is used to retrieve a record from the database table - re_OutPutType
	''' </summary>
	''' <returns>The re_OutPutType object, or Nothing if not found</returns>

	Public Shared Function RetrieveByKey(ByVal optypeid As Integer) As re_OutPutType
		Dim re_outputtype As re_OutPutType = RetrieveByKey(optypeid, String.Empty)
		Return re_outputtype
	End Function


	''' <summary>
	''' This method is used to build a list of re_OutPutType objects from a data reader
	''' </summary>
	''' <returns>List Containing re_OutPutType objects</returns>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of re_OutPutType)
		Dim re_outputtypeList As New List(Of re_OutPutType)()

		Dim re_outputtype As re_OutPutType

		While dataReader.Read()
			re_outputtype = New re_OutPutType()

			If Not IsDBNull(dataReader("OPTypeId")) Then
				re_outputtype.OPTypeId = CInt(dataReader("OPTypeId"))
			End If
			If Not IsDBNull(dataReader("Code")) Then
				re_outputtype.Code = CStr(dataReader("Code"))
			End If
			If Not IsDBNull(dataReader("Name")) Then
				re_outputtype.Name = CStr(dataReader("Name"))
			End If
			If Not IsDBNull(dataReader("FirstLedger")) Then
				re_outputtype.FirstLedger = CStr(dataReader("FirstLedger"))
			End If
			If Not IsDBNull(dataReader("FirstTransactionTypeId")) Then
				re_outputtype.FirstTransactionTypeId = CInt(dataReader("FirstTransactionTypeId"))
			End If
			If Not IsDBNull(dataReader("SecondLedger")) Then
				re_outputtype.SecondLedger = CStr(dataReader("SecondLedger"))
			End If
			If Not IsDBNull(dataReader("SecondTransactionTypeId")) Then
				re_outputtype.SecondTransactionTypeId = CInt(dataReader("SecondTransactionTypeId"))
			End If
			If Not IsDBNull(dataReader("Remarks")) Then
				re_outputtype.Remarks = CStr(dataReader("Remarks"))
			End If
			If Not IsDBNull(dataReader("IsActive")) Then
				re_outputtype.IsActive = CBool(dataReader("IsActive"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				re_outputtype.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				re_outputtype.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				re_outputtype.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				re_outputtype.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If
			re_outputtypeList.Add(re_outputtype)

		End While

		Return re_outputtypeList

	End Function

	''' <summary>
	''' This method is used to convert a DataTable to List(Of re_OutPutType)
	''' </summary>
	''' <returns>List Containing re_OutPutType objects, or Nothing if the table is empty</returns>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of re_OutPutType)

		If dt.Rows.Count = 0 Then
			Return Nothing
		End If


		Dim re_outputtypeList As New List(Of re_OutPutType)()
		Dim re_outputtype As New re_OutPutType()
        Dim props As PropertyInfo() = re_outputtype.[GetType]().GetProperties()

        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1 Step 1
            dr = dt.Rows(i)
            re_outputtype = New re_OutPutType()

            'code shortened by using reflection
            For Each pi As PropertyInfo In props
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(re_outputtype, Nothing, Nothing)
                Else
                    pi.SetValue(re_outputtype, dr(pi.Name), Nothing)
                End If
            Next
            re_outputtypeList.Add(re_outputtype)
        Next
        re_outputtype = Nothing
        props = Nothing


        Return re_outputtypeList

    End Function
    ''' <summary>
    ''' This method is used to convert List(Of re_OutPutType) to DataTable
    ''' </summary>
    ''' <returns>DataTable, or Nothing if the list is empty</returns>
    Public Shared Function ToDataTable(ByVal re_outputtypeList As List(Of re_OutPutType)) As DataTable

        If re_outputtypeList.Count = 0 Then
            Return Nothing
        End If

        Dim props As PropertyInfo() = re_outputtypeList(0).[GetType]().GetProperties()
		Dim dt As New DataTable()
		'code shortened by using reflection
		For Each pi As PropertyInfo In props
			If pi.PropertyType.IsGenericType Then	'to handle nullables
				dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
		Next

		'added for loop
		Dim re_outputtype As re_OutPutType
		Dim dr As DataRow
		For i As Integer = 0 To re_outputtypeList.Count - 1 Step 1
			re_outputtype = re_outputtypeList(i)
			dr = dt.NewRow()

			'code shortened by using reflection
			For Each pi As PropertyInfo In props
				If pi.GetValue(re_outputtype, Nothing) Is Nothing Then
					dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(re_outputtype, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
		Next
		dr = Nothing
		props = Nothing

		Return dt
	End Function
End Class
End Namespace
