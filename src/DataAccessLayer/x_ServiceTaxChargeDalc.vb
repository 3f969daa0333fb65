Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

''' <summary>
''' Static data-access routines that store, change, remove and load x_ServiceTaxCharge model objects
''' in the x_ServiceTaxCharge table through the Enterprise Library Database abstraction. Each public
''' overload of Insert, Update, Delete, Retrieve and RetrieveByKey fills in defaults and forwards to
''' one full overload per operation. That overload picks a Database from the given connection string
''' name, or from ConfigManager.ConnectionStringName when the name is empty. It then builds SQL text
''' with provider-specific parameter names and runs it either on its own or inside a caller-supplied
''' transaction. Loaded rows become model objects in BuildList, while ToListOfObjects and
''' ToDataTable convert between lists and DataTables by reflection over the model's public
''' properties. No state is kept between calls.
''' </summary>
Public Class x_ServiceTaxChargeDalc
	#Region " Insert Method "
	
	''' <summary>
	''' Inserts a x_ServiceTaxCharge object into the database
	''' </summary>
	Public Shared Sub Insert(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge)
		' The literal 0 goes to the ByRef id parameter, so VB passes a temporary copy and the
		' generated key is thrown away; callers who need the key use an overload that takes a
		' ServiceTaxChargeId variable.
		Insert(x_servicetaxcharge, Nothing, [String].Empty, 0)
	End Sub
	Public Shared Sub Insert(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal connectionStringName As String)
		Insert(x_servicetaxcharge, Nothing, connectionStringName, 0)
	End Sub
	''' <summary>
	''' The caller's variable is passed on ByRef, so the identity written by the full overload
	''' reaches the caller.
	''' </summary>
	Public Shared Sub Insert(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByRef ServiceTaxChargeId As integer)
		Insert(x_servicetaxcharge,  Nothing, [String].Empty, ServiceTaxChargeId)
	End Sub
	Public Shared Sub Insert(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal connectionStringName As String, ByRef ServiceTaxChargeId As integer)
		Insert(x_servicetaxcharge, Nothing, connectionStringName, ServiceTaxChargeId)
	End Sub
	Public Shared Sub Insert(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal  transaction As System.Data.Common.DbTransaction, ByRef ServiceTaxChargeId As integer)
		Insert(x_servicetaxcharge,  transaction, [String].Empty, ServiceTaxChargeId)
	End Sub
	Public Shared Sub Insert(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal  transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
		Insert(x_servicetaxcharge, transaction, connectionStringName, 0)
	End Sub
	Public Shared Sub Insert(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal  transaction As System.Data.Common.DbTransaction)
		Insert(x_servicetaxcharge, transaction, [String].Empty, 0)
	End Sub
	''' <summary>
	''' Inserts a x_ServiceTaxCharge object into the database, using the specified connectionStringName, transaction and returns newly generated servicetaxchargeid.
	''' </summary>
	Public Shared Sub Insert(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal  transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef ServiceTaxChargeId As integer)
	
        ' A Nothing or empty name falls back to the configured default connection; every full
        ' overload below resolves the Database the same way.
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
        Dim cmd As DbCommand

		Dim sqlCommand As New StringBuilder()
		' ServiceTaxChargeId is left out of the column list because its value comes from the
		' database and is read back by the trailing select.
		sqlCommand.Append("insert into x_ServiceTaxCharge(")
		sqlCommand.Append("[WithEffectFrom], [Charge], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlCommand.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, so each placeholder here
		' matches the name given to AddInParameter below.
		sqlCommand.AppendFormat("{0}", db.BuildParameterName("WithEffectFrom"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Charge"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlCommand.Append(")")
		' Both statements run as one batch, so scope_identity() returns the identity produced by
		' this insert in the current scope, and ExecuteScalar reads it as the first column of the
		' first row.
		sqlCommand.Append(" select scope_identity()")
		
		cmd = db.GetSqlStringCommand(sqlCommand.ToString())

		'WithEffectFrom', 'Charge', 'CreatedBy', 'CreatedOn', 'LastModifiedBy', 'LastModifiedOn'
		Dim objwitheffectfrom As Object
		' A Nothing property is sent as DBNull.Value, so the column receives SQL NULL. Unlike
		' Update, Insert gives MinValue no special meaning, and such a value is stored as it is.
		If x_servicetaxcharge.WithEffectFrom IsNot Nothing Then
			objwitheffectfrom = x_servicetaxcharge.WithEffectFrom
		Else
			objwitheffectfrom = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("WithEffectFrom"), System.Data.DbType.DateTime, objwitheffectfrom)
		Dim objcharge As Object
		If x_servicetaxcharge.Charge IsNot Nothing Then
			objcharge = x_servicetaxcharge.Charge
		Else
			objcharge = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Charge"), System.Data.DbType.Decimal, objcharge)
		Dim objcreatedby As Object
		If x_servicetaxcharge.CreatedBy IsNot Nothing Then
			objcreatedby = x_servicetaxcharge.CreatedBy
		Else
			objcreatedby = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, objcreatedby)
		Dim objcreatedon As Object
		If x_servicetaxcharge.CreatedOn IsNot Nothing Then
			objcreatedon = x_servicetaxcharge.CreatedOn
		Else
			objcreatedon = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, objcreatedon)
		Dim objlastmodifiedby As Object
		If x_servicetaxcharge.LastModifiedBy IsNot Nothing Then
			objlastmodifiedby = x_servicetaxcharge.LastModifiedBy
		Else
			objlastmodifiedby = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, objlastmodifiedby)
		Dim objlastmodifiedon As Object
		If x_servicetaxcharge.LastModifiedOn IsNot Nothing Then
			objlastmodifiedon = x_servicetaxcharge.LastModifiedOn
		Else
			objlastmodifiedon = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, objlastmodifiedon)

	
        Try
			' Without a transaction the library opens and closes its own connection; with one, the
			' command runs on the transaction's connection and takes part in its commit or
			' rollback.
			If transaction Is Nothing Then
				' scope_identity() returns a numeric value, and CInt converts it; a key outside
				' the Int32 range raises an OverflowException here.
				ServiceTaxChargeId = CInt(db.ExecuteScalar(cmd))
			Else
				ServiceTaxChargeId = CInt(db.ExecuteScalar(cmd, transaction))
			End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it; a caller's transaction
            ' connection must stay open for later commands and the final commit.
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
	
	#Region " Update Method "
	
	''' <summary>
	''' Updates a record in the x_ServiceTaxCharge table.
	''' </summary>
	Public Shared Function Update(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge) As Integer
		' Nothing for criteria makes the full overload match the row by the model's
		' ServiceTaxChargeId.
		Return Update(x_servicetaxcharge, Nothing, Nothing,[String].Empty)
	End Function
	''' <summary>
	''' Updates a record in the x_ServiceTaxCharge table.
	''' </summary>
	Public Shared Function Update(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Return Update(x_servicetaxcharge, Nothing, transaction,[String].Empty)
	End Function
	''' <summary>
	''' Updates a record in the x_ServiceTaxCharge table.
	''' </summary>
	Public Shared Function Update(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(x_servicetaxcharge, Nothing, transaction,connectionStringName)
	End Function
	''' <summary>
	''' Updates a record in the x_ServiceTaxCharge table.
	''' </summary>
	Public Shared Function Update(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal criteria As String) As Integer
		Return Update(x_servicetaxcharge, criteria, Nothing, [String].Empty)
	End Function
	''' <summary>
	''' Updates a record in the x_ServiceTaxCharge table.
	''' </summary>
	Public Shared Function Update(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(x_servicetaxcharge, criteria, Nothing,connectionStringName)
	End Function
	''' <summary>
	''' Updates a record in the x_ServiceTaxCharge table.
	''' </summary>
	Public Shared Function Update(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Return Update(x_servicetaxcharge, criteria, transaction, [String].Empty)
	End Function
	''' <summary>
	''' Updates a record in the x_ServiceTaxCharge table.
	''' </summary>
	Public Shared Function Update(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
	
        Dim db As Database
 		If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
        
		Dim cmd As DbCommand

		' The SET list holds only properties that are not Nothing, so Nothing means leave the
		' column unchanged, not set it to NULL.
		Dim sqlCommand As New StringBuilder()
		If x_servicetaxcharge.WithEffectFrom IsNot Nothing Then
			' The builder still empty means this is the first assignment; a comma is added only
			' between assignments. Example: with only WithEffectFrom and Charge set, this gives
			' "WithEffectFrom = @WithEffectFrom, Charge = @Charge" under a SQL Server provider.
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("WithEffectFrom = {0}", db.BuildParameterName("WithEffectFrom"))
		End If
		If x_servicetaxcharge.Charge IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("Charge = {0}", db.BuildParameterName("Charge"))
		End If
		If x_servicetaxcharge.CreatedBy IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If x_servicetaxcharge.CreatedOn IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If x_servicetaxcharge.LastModifiedBy IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If x_servicetaxcharge.LastModifiedOn IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' With no property set there is nothing to update, so 0 rows is returned without touching
		' the database.
		If sqlCommand.Length = 0 Then
			Return 0
		End If

		' An empty criteria matches the key parameter. Otherwise the criteria text follows "where"
		' word for word, and the model's ServiceTaxChargeId is ignored, so one call can update
		' many rows.
		If [String].IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat("  where  ServiceTaxChargeId = {0}", db.BuildParameterName("ServiceTaxChargeId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)	
		End If
		' The "update … set" prefix is inserted only now, because the emptiness test above relies
		' on the builder holding nothing but assignments.
		sqlCommand.Insert(0, "update x_ServiceTaxCharge set ")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

		' Parameters are added under exactly the same Nothing checks as the SET list, so each
		' placeholder gets a value and no extra parameter is added.
		if x_servicetaxcharge.WithEffectFrom IsNot nothing Then
			' MinValue works as a marker for "clear this column": the parameter carries
			' DBNull.Value. Example: Charge = Decimal.MinValue yields "Charge = @Charge" with a
			' NULL value, while Charge = Nothing leaves Charge out of the statement.
			If x_servicetaxcharge.WithEffectFrom.Value = Datetime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("WithEffectFrom"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("WithEffectFrom"), System.Data.DbType.DateTime, x_servicetaxcharge.WithEffectFrom)
			End If
		End If
		if x_servicetaxcharge.Charge IsNot nothing Then
			If x_servicetaxcharge.Charge.Value = Decimal.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("Charge"), System.Data.DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("Charge"), System.Data.DbType.Decimal, x_servicetaxcharge.Charge)
			End If
		End If
		if x_servicetaxcharge.CreatedBy IsNot nothing Then
			If x_servicetaxcharge.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, x_servicetaxcharge.CreatedBy)
			End If
		End If
		if x_servicetaxcharge.CreatedOn IsNot nothing Then
			If x_servicetaxcharge.CreatedOn.Value = Datetime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, x_servicetaxcharge.CreatedOn)
			End If
		End If
		if x_servicetaxcharge.LastModifiedBy IsNot nothing Then
			If x_servicetaxcharge.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, x_servicetaxcharge.LastModifiedBy)
			End If
		End If
		if x_servicetaxcharge.LastModifiedOn IsNot nothing Then
			If x_servicetaxcharge.LastModifiedOn.Value = Datetime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, x_servicetaxcharge.LastModifiedOn)
			End If
		End If 
		' The key parameter is added only when the where clause refers to it, which happens only
		' when criteria is empty.
		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("ServiceTaxChargeId"), System.Data.DbType.Int32, x_servicetaxcharge.ServiceTaxChargeId)
		End If
		
		Try
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the number of affected rows, which is 0 when the key or
				' criteria matches nothing.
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
	
	#Region " Delete Methods "
	
	''' <summary>
	''' Deletes a record from the x_ServiceTaxCharge table by a composite primary key.
	''' </summary>
	Public Shared Function Delete(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge) As Integer
		' Despite the summary, the row is matched by the single column ServiceTaxChargeId, taken
		' from the model.
		Return Delete(x_servicetaxcharge, Nothing, Nothing,[String].Empty)
	End Function
	''' <summary>
	''' Deletes a record from the x_ServiceTaxCharge table by a composite primary key.
	''' </summary>
	Public Shared Function Delete(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal transaction As DbTransaction) As Integer
		Return Delete(x_servicetaxcharge,  Nothing, transaction,[String].Empty)
	End Function
	''' <summary>
	''' Deletes a record from the x_ServiceTaxCharge table by a composite primary key.
	''' </summary>
	Public Shared Function Delete(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(x_servicetaxcharge, Nothing, transaction,connectionStringName)
	End Function
	''' <summary>
	''' Deletes a record from the x_ServiceTaxCharge table by a composite primary key.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		' These overloads pass Nothing for the model. The full overload reads the model only when
		' criteria is empty, so these need non-empty criteria or they fail on the Nothing model.
		Return Delete(Nothing, criteria, Nothing,[String].Empty)
	End Function
	''' <summary>
	''' Deletes a record from the x_ServiceTaxCharge table by a composite primary key.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing,connectionStringName)
	End Function
	''' <summary>
	''' Deletes a record from the x_ServiceTaxCharge table by a composite primary key.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction,[String].Empty)
	End Function
	''' <summary>
	''' Deletes a record from the x_ServiceTaxCharge table by a composite primary key.
	''' </summary>
	Public Shared Function Delete(ByVal x_servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
 		If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
		Dim deleteCommand As DbCommand

			
		Dim sqlCommand As New StringBuilder()
		sqlCommand.AppendFormat("delete from x_ServiceTaxCharge")

		' Empty criteria deletes the one row whose key equals the model's ServiceTaxChargeId;
		' otherwise the criteria text becomes the where clause word for word and may match any
		' number of rows.
		If [String].IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat(" where ServiceTaxChargeId =  {0}", db.BuildParameterName("ServiceTaxChargeId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)	
		End If

		deleteCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		' The key parameter is bound under the same condition that put its placeholder into the
		' SQL text.
		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(deleteCommand, db.BuildParameterName("ServiceTaxChargeId"), System.Data.DbType.Int32, x_servicetaxcharge.ServiceTaxChargeId)
		End If
			
		Try
			If transaction Is Nothing Then
				' Returns the number of rows removed, so 0 means no row matched.
				Return db.ExecuteNonQuery(deleteCommand)
			Else
				Return db.ExecuteNonQuery(deleteCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' As in Insert and Update, the connection is closed only when no caller transaction
			' owns it.
			If transaction Is Nothing Then
                If deleteCommand.Connection IsNot Nothing Then
			        If deleteCommand.Connection.State = ConnectionState.Open Then
                        deleteCommand.Connection.Close()
                    End If
                End If
			End If
		End Try
	End Function
	
	#End Region
	
	#Region "Select Methods "
	
	''' <summary>
	''' The criteria string is appended after " where " word for word, and an empty one returns
	''' every row. No transaction overload exists, so reads always run on their own connection.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_ServiceTaxCharge)
		Dim strSql As String = "select * from x_ServiceTaxCharge"
		If Not [String].IsNullOrEmpty(criteria) Then
			strSql += " where " + criteria
		End If

		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim dataReader As DbDataReader = Nothing
		Try
			' The reader is read to the end inside BuildList before being returned, and the
			' Finally block closes it even when building the list throws.
			dataReader = DirectCast(db.ExecuteReader(System.Data.CommandType.Text, strSql), DbDataReader)
			Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            'close the DataReader
            If dataReader IsNot Nothing Then
                ' IsClosed is checked first so a reader already closed is not closed again.
                If Not dataReader.IsClosed Then dataReader.Close()
            End If
        End Try
    End Function
    
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_ServiceTaxCharge)
        Return Retrieve([String].Empty, [String].Empty)
    End Function
    
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_ServiceTaxCharge)
        Return Retrieve(criteria, [String].Empty)
    End Function
	
	#Region " RetrieveByKey "
	
	''' <summary>
	''' The integer key is written into the criteria text. Example: 42 gives "select * from
	''' x_ServiceTaxCharge where ServiceTaxChargeId = 42". Nothing is returned when no row matches;
	''' otherwise the first of the returned rows is used.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal servicetaxchargeid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_ServiceTaxCharge
	
		Dim x_servicetaxcharges As List(Of Pelravia.Bank.Model.x_ServiceTaxCharge) = Retrieve(String.Format("ServiceTaxChargeId = {0}", servicetaxchargeid), connectionStringName)
		If x_servicetaxcharges.Count = 0 Then
			Return Nothing
		End If
		Return x_servicetaxcharges(0)
	End Function
    Public Shared Function RetrieveByKey(ByVal servicetaxchargeid As Integer) As Pelravia.Bank.Model.x_ServiceTaxCharge
		Return RetrieveByKey(servicetaxchargeid, [String].Empty)
	End Function
	
	#End Region
	
	#End Region
	
	#Region " Helper Methods "
	
	''' <summary>
	''' Builds a x_ServiceTaxCharge object from a IDataReader.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_ServiceTaxCharge)
		' Columns are read by name, so the result set must contain all seven columns; the select *
		' in Retrieve supplies them.
		Dim x_servicetaxchargeList As New List(Of Pelravia.Bank.Model.x_ServiceTaxCharge)
		Dim servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge

		' One new model object is made for each row, and the list keeps the reader's row order.
		While dataReader.Read()
			servicetaxcharge = New Pelravia.Bank.Model.x_ServiceTaxCharge()
			' A DBNull column is skipped, so that property keeps the value the model's constructor
			' gave it.
			If Not IsDBNull(dataReader("ServiceTaxChargeId")) Then servicetaxcharge.ServiceTaxChargeId = CInt(dataReader("ServiceTaxChargeId"))
			If Not IsDBNull(dataReader("WithEffectFrom")) Then servicetaxcharge.WithEffectFrom = CDate(dataReader("WithEffectFrom"))
			If Not IsDBNull(dataReader("Charge")) Then servicetaxcharge.Charge = CDec(dataReader("Charge"))
			If Not IsDBNull(dataReader("CreatedBy")) Then servicetaxcharge.CreatedBy = CInt(dataReader("CreatedBy"))
			If Not IsDBNull(dataReader("CreatedOn")) Then servicetaxcharge.CreatedOn = CDate(dataReader("CreatedOn"))
			If Not IsDBNull(dataReader("LastModifiedBy")) Then servicetaxcharge.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			If Not IsDBNull(dataReader("LastModifiedOn")) Then servicetaxcharge.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
	
            x_servicetaxchargeList.Add(servicetaxcharge)
        End While
		Return x_servicetaxchargeList
		
	End Function
	
	''' <summary>
	''' An empty table returns Nothing rather than an empty list, so callers must check for Nothing
	''' before iterating.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_ServiceTaxCharge)
		If dt.Rows.Count = 0 Then 
			Return Nothing
		End If
		Dim x_servicetaxchargeList As New List(Of Pelravia.Bank.Model.x_ServiceTaxCharge)
		Dim servicetaxcharge As New Pelravia.Bank.Model.x_ServiceTaxCharge()
		' The property list is fetched once and reused for each row; the object built here serves
		' only as the source of its type.
		Dim properties As Reflection.PropertyInfo() = servicetaxcharge.GetType().GetProperties()
		Dim dr As DataRow
		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)
			servicetaxcharge = New Pelravia.Bank.Model.x_ServiceTaxCharge()
			' Each public property of the model is looked up as a column of the same name, so the
			' table needs a column for every property; DataRow's name indexer throws
			' ArgumentException for a missing one.
			For Each pi As PropertyInfo In properties
				If(dr(pi.Name) Is DBNull.Value) Then
					pi.SetValue(servicetaxcharge, Nothing, Nothing)
				Else
					' The cell value is assigned as stored, so its type must be assignable to the
					' property, for example an Int32 cell for an Integer? property.
					pi.SetValue(servicetaxcharge, dr(pi.Name), Nothing)
				End If
			Next
			x_servicetaxchargeList.Add(servicetaxcharge)
		Next
		servicetaxcharge = Nothing
		properties = Nothing
		
		
		Return x_servicetaxchargeList
	End Function
	
	
	''' <summary>
	''' An empty list returns Nothing rather than an empty table, and the column layout is taken
	''' from the runtime type of the first element.
	''' </summary>
	Public Shared Function ToDataTable(ByVal x_servicetaxchargeList As List(Of Pelravia.Bank.Model.x_ServiceTaxCharge)) As DataTable
		If x_servicetaxchargeList.Count = 0 Then 
			Return Nothing
		End If
		Dim properties As PropertyInfo() = x_servicetaxchargeList(0).GetType().GetProperties()
		Dim dt As New DataTable()
		For i As Integer = 0 To properties.Length - 1
			Dim pi As PropertyInfo = properties(i)
			' A DataColumn cannot be typed as Nullable(Of T), so the type argument's name is cut
			' out of the generic type's text. Example: "System.Nullable`1[System.Decimal]" becomes
			' "[System.Decimal]" from the "[" onward, then "System.Decimal" once brackets are
			' removed, which Type.GetType resolves without throwing and ignoring case.
			If pi.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(pi.Name, System.Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""),false,true)))
			Else
				dt.Columns.Add(New DataColumn(pi.Name, (pi.PropertyType)))
			End If		
				
		Next
		
		Dim dr As DataRow
		For i As Integer = 0 To x_servicetaxchargeList.Count - 1
            Dim servicetaxcharge As Pelravia.Bank.Model.x_ServiceTaxCharge = x_servicetaxchargeList(i)
			dr = dt.NewRow()
			' Each property fills the column of the same name created above, so the row layout
			' follows the property order.
			For Each propInfo As PropertyInfo In properties
				' A Nothing property is stored as DBNull.Value, which is how a DataTable marks a
				' missing value; Nothing-typed nullable properties therefore become NULL cells.
				If propInfo.GetValue(servicetaxcharge, Nothing) Is Nothing Then
					dr(propInfo.Name) = DBNull.Value
				Else
					dr(propInfo.Name) = propInfo.GetValue(servicetaxcharge, Nothing)
				End If
			Next
			' Rows are added in list order, so row i of the table matches element i of the list.
			dt.Rows.Add(dr)	
		Next
		dr = Nothing
		properties = Nothing
		
		
		Return dt
	End Function
	#End Region
	
End Class
End Namespace
