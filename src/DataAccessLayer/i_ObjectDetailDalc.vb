Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
Public Class i_ObjectDetailDalc

#Region "Insert Overloads"


#Region "Insert"
	''' <summary>
	''' Executes INSERT command against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be insert in the database.
	''' </param>
	Public Shared Sub Insert(ByVal i_objectdetail As i_ObjectDetail)
		Dim ObjectDetailId As Integer = 0
		Insert(i_objectdetail, Nothing, String.Empty, ObjectDetailId)
	End Sub

	''' <summary>
	''' Executes INSERT command against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be insert in the database.
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Sub Insert(ByVal i_objectdetail As i_ObjectDetail, ByVal connectionStringName As String)
		Dim ObjectDetailId As Integer = 0
		Insert(i_objectdetail, Nothing, connectionStringName, ObjectDetailId)
	End Sub

	''' <summary>
	''' Executes INSERT command against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be insert in the database.
	''' </param>
	Public Shared Sub Insert(ByVal i_objectdetail As i_ObjectDetail, ByRef ObjectDetailId As Integer)
		Insert(i_objectdetail, Nothing, String.Empty, ObjectDetailId)
	End Sub

	''' <summary>
	''' Executes INSERT command against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be insert in the database.
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Sub Insert(ByVal i_objectdetail As i_ObjectDetail, ByVal connectionStringName As String, ByRef ObjectDetailId As Integer)
		Insert(i_objectdetail, Nothing, connectionStringName, ObjectDetailId)
	End Sub

	''' <summary>
	''' Executes INSERT command within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be insert in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this insert is made.
	''' </param>
	Public Shared Sub Insert(ByVal i_objectdetail As i_ObjectDetail, ByVal transaction As DbTransaction, ByRef ObjectDetailId As Integer)
		Insert(i_objectdetail, transaction, String.Empty, ObjectDetailId)
	End Sub

	''' <summary>
	''' Executes INSERT command within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be insert in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this insert is made.
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Sub Insert(ByVal i_objectdetail As i_ObjectDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim ObjectDetailId As Integer = 0
		Insert(i_objectdetail, transaction, connectionStringName, ObjectDetailId)
	End Sub

	''' <summary>
	''' Executes INSERT command within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be insert in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this insert is made.
	''' </param>
	Public Shared Sub Insert(ByVal i_objectdetail As i_ObjectDetail, ByVal transaction As DbTransaction)
		Dim ObjectDetailId As Integer = 0
		Insert(i_objectdetail, transaction, String.Empty, ObjectDetailId)
	End Sub

	''' <summary>
	''' Executes INSERT command within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be insert in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this insert is made.
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Sub Insert(ByVal i_objectdetail As i_ObjectDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ObjectDetailId As Integer)
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder
		sqlCommand.Append("insert into i_ObjectDetail(")
		sqlCommand.Append("[ObjectId], [ItemId], [ParamValue], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlCommand.Append(") values( ")
		sqlCommand.AppendFormat("{0}", db.BuildParameterName("ObjectId"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ItemId"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ParamValue"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlCommand.Append(")")
		sqlCommand.Append(" select scope_identity()")
		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
		Dim objectNull As Object

		If i_objectdetail.ObjectId.HasValue Then
			objectNull = i_objectdetail.ObjectId
		Else
			objectNull = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ObjectId"), DbType.Int32, objectNull)

		If i_objectdetail.ItemId.HasValue Then
			objectNull = i_objectdetail.ItemId
		Else
			objectNull = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ItemId"), DbType.Int32, objectNull)

		If i_objectdetail.ParamValue IsNot Nothing Then
			objectNull = i_objectdetail.ParamValue
		Else
			objectNull = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ParamValue"), DbType.String, objectNull)

		If i_objectdetail.CreatedBy.HasValue Then
			objectNull = i_objectdetail.CreatedBy
		Else
			objectNull = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectNull)

		If i_objectdetail.CreatedOn.HasValue AndAlso i_objectdetail.CreatedOn.Value <> DateTime.MinValue Then
			objectNull = i_objectdetail.CreatedOn
		Else
			objectNull = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectNull)

		If i_objectdetail.LastModifiedBy.HasValue Then
			objectNull = i_objectdetail.LastModifiedBy
		Else
			objectNull = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectNull)

		If i_objectdetail.LastModifiedOn.HasValue AndAlso i_objectdetail.LastModifiedOn.Value <> DateTime.MinValue Then
			objectNull = i_objectdetail.LastModifiedOn
		Else
			objectNull = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectNull)


		Try
			If transaction Is Nothing Then

				ObjectDetailId = CInt(db.ExecuteScalar(dbCommand))
			Else

				ObjectDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If

		Catch ex As Exception
			Throw ex

		Finally
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Sub
#End Region

#End Region

#Region "Update Overloads"


#Region "Update"
	''' <summary>
	''' Executes UPDATE command against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be update in the database.
	''' </param>
	Public Shared Function Update(ByVal i_objectdetail As i_ObjectDetail) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Update(i_objectdetail, Nothing, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes UPDATE command within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be update in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this update is made.
	''' </param>
	Public Shared Function Update(ByVal i_objectdetail As i_ObjectDetail, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Update(i_objectdetail, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes UPDATE command within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be update in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this update is made.
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Function Update(ByVal i_objectdetail As i_ObjectDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Update(i_objectdetail, Nothing, transaction, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes UPDATE command with given <paramref name="criteria" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be update in the database.
	''' </param>
	Public Shared Function Update(ByVal i_objectdetail As i_ObjectDetail, ByVal criteria As String) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Update(i_objectdetail, criteria, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes UPDATE command with given <paramref name="criteria" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be update in the database.
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Function Update(ByVal i_objectdetail As i_ObjectDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Update(i_objectdetail, criteria, Nothing, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes UPDATE command with given <paramref name="criteria" /> within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be update in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this update is made.
	''' </param>
	Public Shared Function Update(ByVal i_objectdetail As i_ObjectDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Update(i_objectdetail, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes UPDATE command with given <paramref name="criteria" /> within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be update in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this update is made.
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Function Update(ByVal i_objectdetail As i_ObjectDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If
		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder

		If i_objectdetail.ObjectId.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ObjectId = {0}", db.BuildParameterName("ObjectId"))
		End If
		If i_objectdetail.ItemId.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ItemId = {0}", db.BuildParameterName("ItemId"))
		End If
		If i_objectdetail.ParamValue IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ParamValue = {0}", db.BuildParameterName("ParamValue"))
		End If
		If i_objectdetail.CreatedBy.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If i_objectdetail.CreatedOn.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If i_objectdetail.LastModifiedBy.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If i_objectdetail.LastModifiedOn.HasValue Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		If sqlCommand.Length = 0 Then
			Return 0
		End If

		If [String].IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat("  where  ObjectDetailId = {0}", db.BuildParameterName("ObjectDetailId"))

		Else
			sqlCommand.AppendFormat(" where {0}", criteria)

		End If
		sqlCommand.Insert(0, "update i_ObjectDetail set ")
		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		If i_objectdetail.ObjectId.HasValue Then
			If i_objectdetail.ObjectId.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ObjectId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ObjectId"), DbType.Int32, i_objectdetail.ObjectId)
			End If
		End If
		If i_objectdetail.ItemId.HasValue Then
			If i_objectdetail.ItemId.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ItemId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ItemId"), DbType.Int32, i_objectdetail.ItemId)
			End If
		End If
		If i_objectdetail.ParamValue IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ParamValue"), DbType.[String], i_objectdetail.ParamValue)
		End If
		If i_objectdetail.CreatedBy.HasValue Then
			If i_objectdetail.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, i_objectdetail.CreatedBy)
			End If
		End If
		If i_objectdetail.CreatedOn.HasValue Then
			If i_objectdetail.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_objectdetail.CreatedOn)
			End If
		End If
		If i_objectdetail.LastModifiedBy.HasValue Then
			If i_objectdetail.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_objectdetail.LastModifiedBy)
			End If
		End If
		If i_objectdetail.LastModifiedOn.HasValue Then
			If i_objectdetail.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_objectdetail.LastModifiedOn)
			End If
		End If
		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ObjectDetailId"), DbType.Int32, i_objectdetail.ObjectDetailId)
		End If

		Try
			Dim rowsAffected As Integer
			If transaction Is Nothing Then
				rowsAffected = db.ExecuteNonQuery(dbCommand)
			Else
				rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
			End If

			Return rowsAffected
		Catch ex As Exception
			Throw ex

		Finally
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function
#End Region

#End Region

#Region "Delete Overloads"


#Region "Delete"
	''' <summary>
	''' Executes DELETE command against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be delete in the database.
	''' </param>
	Public Shared Function Delete(ByVal i_objectdetail As i_ObjectDetail) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Delete(i_objectdetail, Nothing, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes DELETE command within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be delete in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this delete is made.
	''' </param>
	Public Shared Function Delete(ByVal i_objectdetail As i_ObjectDetail, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Delete(i_objectdetail, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes DELETE command within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be delete in the database.
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this delete is made.
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Function Delete(ByVal i_objectdetail As i_ObjectDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Delete(i_objectdetail, Nothing, transaction, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes DELETE command with given <paramref name="criteria" /> against the database.
	''' </summary>
	''' <param name="criteria">
	''' Condition criteria
	''' </param>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Delete(Nothing, criteria, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes DELETE command with given <paramref name="criteria" /> against the database.
	''' </summary>
	''' <param name="criteria">
	''' Condition criteria
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes DELETE command with given <paramref name="criteria" /> within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="criteria">
	''' Condition criteria
	''' </param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this update is made.
	''' </param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = i_ObjectDetailDalc.Delete(Nothing, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Executes DELETE command with given <paramref name="criteria" /> within a given <paramref name="transaction" /> against the database.
	''' </summary>
	''' <param name="i_objectdetail">
	''' The <see cref="i_ObjectDetail" /> instance to be delete in the database.
	''' </param>
	''' <param name="criteria">
	''' Condition criteria</param>
	''' <param name="transaction">
	''' The <see cref="DbTransaction" /> instance under which this update is made.
	''' </param>
	''' <param name="connectionStringName">
	''' Name of connection string definition in Web.Config/App.Config.
	''' </param>
	Public Shared Function Delete(ByVal i_objectdetail As i_ObjectDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder()
		sqlCommand.AppendFormat("delete from i_ObjectDetail")
		If [String].IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat(" where ObjectDetailId =  {0}", db.BuildParameterName("ObjectDetailId"))

		Else
			sqlCommand.AppendFormat(" where {0}", criteria)

		End If
		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ObjectDetailId"), DbType.Int32, i_objectdetail.ObjectDetailId)
		End If

		Try
			Dim rowsAffected As Integer
			If transaction Is Nothing Then
				rowsAffected = db.ExecuteNonQuery(dbCommand)
			Else
				rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
			End If

			Return rowsAffected
		Catch ex As Exception
			Throw ex

		Finally
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function
#End Region

#End Region

#Region "Retrieve Overloads"


#Region "Retrieve"
	''' <summary>
	''' Retrieves all the records which matches the specified criteria.
	''' </summary>
	''' <param name="criteria">
	''' The condition criteria
	''' </param>
	''' <param name="connectionStringName">
	''' The name of connection string name as in config file
	''' </param>
	''' <returns>
	''' The <see cref="List(Of i_ObjectDetail)" /> instance containing the records.
	''' </returns>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_ObjectDetail)
		Dim db As Database
		Dim dr As DbDataReader
		Dim sql As String = "select * from i_ObjectDetail"
		If Not String.IsNullOrEmpty(criteria) Then
			sql = sql & " where " & criteria
		End If
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)

		End If
		dr = Nothing

		Try
			dr = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
			Return BuildList(dr)

		Catch ex As Exception
			Throw ex

		Finally
			If dr IsNot Nothing AndAlso Not dr.IsClosed Then
				dr.Close()

			End If
		End Try
	End Function

	''' <summary>
	''' Retrieves all the record from the database.
	''' </summary>
	''' <returns>
	''' The <see cref="List(Of i_ObjectDetail)" /> instance containing the records.
	''' </returns>
	Public Shared Function Retrieve() As List(Of i_ObjectDetail)
		Dim list__1 As List(Of i_ObjectDetail) = Retrieve(String.Empty, String.Empty)
		Return list__1
	End Function

	''' <summary>
	''' Retrieves all the records which matches the specified criteria.
	''' </summary>
	''' <param name="criteria">
	''' The condition criteria
	''' </param>
	''' <returns>
	''' The <see cref="List(Of i_ObjectDetail)" /> instance containing the records.
	''' </returns>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of i_ObjectDetail)
		Dim list__1 As List(Of i_ObjectDetail) = Retrieve(criteria, String.Empty)
		Return list__1
	End Function

#End Region


#Region "Retrieve By Key"

	''' <summary>
	''' Retrieves a record from the database which matches the specified key.
	''' </summary>
	''' <returns>
	''' The <see cref="i_ObjectDetail" /> instance containing the record.
	''' </returns>
	Public Shared Function RetrieveByKey(ByVal objectdetailid As Integer, ByVal connectionStringName As String) As i_ObjectDetail
		Dim list__1 As List(Of i_ObjectDetail) = Retrieve(String.Format("ObjectDetailId = {0}", objectdetailid), connectionStringName)
		Dim objecti_objectdetail As i_ObjectDetail
		If list__1.Count = 0 Then
			objecti_objectdetail = Nothing

		Else
			objecti_objectdetail = list__1(0)

		End If
		Return objecti_objectdetail
	End Function

	''' <summary>
	''' Retrieves a record from the database which matches the specified key.
	''' </summary>
	''' <returns>
	''' The <see cref="i_ObjectDetail" /> instance containing the record.
	''' </returns>
	Public Shared Function RetrieveByKey(ByVal objectdetailid As Integer) As i_ObjectDetail
		Dim returnVal As i_ObjectDetail = RetrieveByKey(objectdetailid, String.Empty)
		Return returnVal
	End Function
#End Region

#Region "Retrieve From Reader"

	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_ObjectDetail)
		Dim i_objectdetailList As New List(Of i_ObjectDetail)()
		Dim i_objectdetail As i_ObjectDetail
		While dataReader.Read()
			i_objectdetail = New i_ObjectDetail()
			If Not IsDBNull(dataReader("ObjectDetailId")) Then
				i_objectdetail.ObjectDetailId = DirectCast(dataReader("ObjectDetailId"), Integer)
			End If

			If Not IsDBNull(dataReader("ObjectId")) Then
				i_objectdetail.ObjectId = DirectCast(dataReader("ObjectId"), Integer)
			End If

			If Not IsDBNull(dataReader("ItemId")) Then
				i_objectdetail.ItemId = DirectCast(dataReader("ItemId"), Integer)
			End If

			If Not IsDBNull(dataReader("ParamValue")) Then
				i_objectdetail.ParamValue = DirectCast(dataReader("ParamValue"), String)
			End If

			If Not IsDBNull(dataReader("CreatedBy")) Then
				i_objectdetail.CreatedBy = DirectCast(dataReader("CreatedBy"), Integer)
			End If

			If Not IsDBNull(dataReader("CreatedOn")) Then
				i_objectdetail.CreatedOn = DirectCast(dataReader("CreatedOn"), Date)
			End If

			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				i_objectdetail.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Integer)
			End If

			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				i_objectdetail.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), Date)
			End If


			i_objectdetailList.Add(i_objectdetail)

		End While
		Return i_objectdetailList

	End Function

#End Region

#Region "Retrieve From DataTable"

	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_ObjectDetail)

		If dt.Rows.Count = 0 Then

			Return Nothing

		End If

		Dim i_objectdetailList As New List(Of i_ObjectDetail)()
		Dim i_objectdetail As New i_ObjectDetail()

		Dim properties() As System.Reflection.PropertyInfo = i_objectdetail.[GetType]().GetProperties()

		For rCount As Integer = 0 To dt.Rows.Count - 1
			Dim dr As DataRow = dt.Rows(rCount)
			i_objectdetail = New i_ObjectDetail()

			For Each [property] As System.Reflection.PropertyInfo In properties
				If dr([property].Name) Is DBNull.Value Then
					[property].SetValue(i_objectdetail, Nothing, Nothing)
				Else
					[property].SetValue(i_objectdetail, dr([property].Name), Nothing)
				End If

			Next
			i_objectdetailList.Add(i_objectdetail)

		Next

		i_objectdetail = Nothing
		properties = Nothing
		Return i_objectdetailList


	End Function

	Public Shared Function ToDataTable(ByVal i_objectdetailList As List(Of i_ObjectDetail)) As DataTable

		If i_objectdetailList.Count = 0 Then

			Return Nothing

		End If

		Dim properties() As System.Reflection.PropertyInfo = i_objectdetailList(0).GetType().GetProperties()
		Dim dt As New DataTable()
		Dim dr As DataRow
		Dim lCount As Integer = 0
		While lCount < properties.Length
			Dim [property] As System.Reflection.PropertyInfo = properties(lCount)
			Dim propertyType As Type = [property].PropertyType

			If propertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn([property].Name, Type.[GetType](propertyType.ToString().Substring(propertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

			Else
				dt.Columns.Add(New DataColumn([property].Name, propertyType))

			End If
			lCount = lCount + 1
		End While

		lCount = 0
		While lCount < i_objectdetailList.Count
			Dim i_objectdetail As i_ObjectDetail = i_objectdetailList(lCount)


			dr = dt.NewRow()
			For Each [property] As System.Reflection.PropertyInfo In properties
				If [property].GetValue(i_objectdetail, Nothing) Is Nothing Then
					dr([property].Name) = DBNull.Value
				Else
					dr([property].Name) = [property].GetValue(i_objectdetail, Nothing)
				End If

			Next

			dt.Rows.Add(dr)
			lCount = lCount + 1
		End While


		dr = Nothing
		properties = Nothing
		Return dt

	End Function

#End Region

#End Region

End Class

End Namespace
