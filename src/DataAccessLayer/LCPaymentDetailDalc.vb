Imports System
Imports System.Collections.Generic
#Region "Other Namespaces"
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region
Namespace DataAccessLayer
	''' <summary>
    ''' This class is used to perform data access operations for tables in MelleLio database.
    ''' </summary>
    Public Class LCPaymentDetailDalc
	#Region "Insert Methods"

    ''' <summary>
    ''' This insert method does not insert a set value for identity column.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <remarks>
    ''' </remarks>
	Public Shared Sub Insert(ByVal lcpaymentdetail As LCPaymentDetail)

      Dim LCPaymentDetailId as Integer = 0
        Insert(lcpaymentdetail,Nothing, String.Empty, LCPaymentDetailId)
	End Sub

     ''' <summary>
        ''' This insert method does not insert a set value for identity column.
        ''' </summary>
        ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
        ''' <remarks>
        ''' </remarks>
        Public Shared Sub Insert(ByVal lcpaymentdetail As LCPaymentDetail,ByVal connectionStringName As String)

            Dim LCPaymentDetailId As Integer = 0
            Insert(lcpaymentdetail, Nothing, connectionStringName, LCPaymentDetailId)
        End Sub
	''' <summary>
    ''' This is an insert method which can insert explicit values for identity column.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(ByVal lcpaymentdetail As LCPaymentDetail, ByRef LCPaymentDetailId as Integer)

       Insert(lcpaymentdetail,Nothing, String.Empty, LCPaymentDetailId)

    End Sub

    ''' <summary>
    ''' This is an insert method which can insert explicit values for identity column.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <remarks>
    ''' </remarks>
	Public Shared Sub Insert(ByVal lcpaymentdetail As LCPaymentDetail, ByVal connectionStringName As String, ByRef LCPaymentDetailId as Integer)

        Insert(lcpaymentdetail, Nothing, connectionStringName, LCPaymentDetailId)

    End Sub

    ''' <summary>
    ''' This insert method does not insert a set value for identity column.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
	Public Shared Sub Insert(ByVal lcpaymentdetail As LCPaymentDetail, ByVal transaction As DbTransaction, ByRef LCPaymentDetailId as Integer)

		Insert(lcpaymentdetail, transaction, String.Empty, LCPaymentDetailId)
	End Sub

    ''' <summary>
    ''' This insert method does not insert a set value for identity column.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub Insert(ByVal lcpaymentdetail As LCPaymentDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim LCPaymentDetailId As Integer = 0
        Insert(lcpaymentdetail, transaction, connectionStringName, LCPaymentDetailId)
    End Sub

    Public Shared Sub Insert(ByVal lcpaymentdetail As LCPaymentDetail, ByVal transaction As DbTransaction)

        Dim LCPaymentDetailId As Integer = 0
        Insert(lcpaymentdetail, transaction, String.Empty, LCPaymentDetailId)
    End Sub

    ''' <summary>
    ''' This is an insert method which can insert explicit values for identity column.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
	Public Shared Sub Insert(ByVal lcpaymentdetail As LCPaymentDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LCPaymentDetailId as Integer)
		Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim sqlCommand As String = String.Empty
		Dim dbCommand As DbCommand
		Dim paramValue as Object
		
		Dim stringBuilder As New StringBuilder
        stringBuilder.Append("insert into LCPaymentDetail(")
       stringBuilder.Append("[LCApplicationId], [PaymentDoc], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        stringBuilder.Append(") values( ")
		stringBuilder.AppendFormat("{0}", db.BuildParameterName("LCApplicationId"))
		stringBuilder.AppendFormat(",{0}", db.BuildParameterName("PaymentDoc"))
		stringBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		stringBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		stringBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
		stringBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
		stringBuilder.Append(")")
		sqlCommand = stringBuilder.ToString()
		dbCommand = db.GetSqlStringCommand(sqlCommand + " select scope_identity()")
        If lcpaymentdetail.LCApplicationId IsNot Nothing Then
            paramValue = lcpaymentdetail.LCApplicationId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, paramValue)
        If lcpaymentdetail.PaymentDoc IsNot Nothing Then
            paramValue = lcpaymentdetail.PaymentDoc
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PaymentDoc"), DbType.String, paramValue)
        If lcpaymentdetail.CreatedBy IsNot Nothing Then
            paramValue = lcpaymentdetail.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
        If lcpaymentdetail.CreatedOn IsNot Nothing AndAlso lcpaymentdetail.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = lcpaymentdetail.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
        If lcpaymentdetail.LastModifyBy IsNot Nothing Then
            paramValue = lcpaymentdetail.LastModifyBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)
        If lcpaymentdetail.LastModifiedOn IsNot Nothing AndAlso lcpaymentdetail.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = lcpaymentdetail.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
        Try
            If transaction Is Nothing Then
                LCPaymentDetailId = CInt(db.ExecuteScalar(dbCommand))
            Else
                LCPaymentDetailId = CInt(db.ExecuteScalar(dbCommand,transaction))
            End If
        Catch ex As Exception
			Throw ex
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
	
	#Region "Update Methods"
	''' <summary>
    ''' This method uses primary key fields to update record.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <remarks>
    ''' </remarks>
	Public Shared Function Update(ByVal lcpaymentdetail As LCPaymentDetail) As Integer
		 Return Update(lcpaymentdetail, Nothing, Nothing, String.Empty)	
	End Function
	''' <summary>
    ''' This method uses primary key fields to update record.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
	Public Shared Function Update(ByVal lcpaymentdetail As LCPaymentDetail, ByVal transaction As DbTransaction) As Integer
		 Return Update(lcpaymentdetail, Nothing, transaction, String.Empty)	
	End Function
	''' <summary>
    ''' This method uses primary key fields to update record.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Update(ByVal lcpaymentdetail As LCPaymentDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(lcpaymentdetail, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' This method updates record according to the user given where condition.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="criteria">A filter condition to apply while updating</param>
    ''' <remarks>
    ''' </remarks>
	Public Shared Function Update(ByVal lcpaymentdetail As LCPaymentDetail, ByVal criteria As String) As Integer
		 Return Update(lcpaymentdetail, criteria, Nothing, String.Empty)	
	End Function
	''' <summary>
    ''' This method updates record according to the user given where condition.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="criteria">A filter condition to apply while updating</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Update(ByVal lcpaymentdetail As LCPaymentDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(lcpaymentdetail, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates record according to the user given where condition.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="criteria">A filter condition to apply while updating</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Update(ByVal lcpaymentdetail As LCPaymentDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(lcpaymentdetail, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method updates record according to the user given where condition.
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="criteria">A filter condition to apply while updating</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
	Public Shared Function Update(ByVal lcpaymentdetail As LCPaymentDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim dbCommand As DbCommand
		Dim sqlCommand As String = String.Empty
		
		Dim stringBuilder As New StringBuilder
        If lcpaymentdetail.LCApplicationId Is Nothing Then
        Else
            If stringBuilder.ToString <> String.Empty Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("LCApplicationId = {0}", db.BuildParameterName("LCApplicationId"))
        End If
        If lcpaymentdetail.PaymentDoc Is Nothing Then
        Else
            If stringBuilder.ToString <> String.Empty Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("PaymentDoc = {0}", db.BuildParameterName("PaymentDoc"))
        End If
        If lcpaymentdetail.CreatedBy Is Nothing Then
        Else
            If stringBuilder.ToString <> String.Empty Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If lcpaymentdetail.CreatedOn Is Nothing Then
        Else
            If stringBuilder.ToString <> String.Empty Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If lcpaymentdetail.LastModifyBy Is Nothing Then
        Else
            If stringBuilder.ToString <> String.Empty Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        If lcpaymentdetail.LastModifiedOn Is Nothing Then
        Else
            If stringBuilder.ToString <> String.Empty Then
                stringBuilder.Append(", ")
            End If
            stringBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If stringBuilder.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            stringBuilder.AppendFormat("  where  LCPaymentDetailId = {0}", db.BuildParameterName("LCPaymentDetailId"))
        Else
            stringBuilder.AppendFormat(" where {0}", criteria)
        End If
        stringBuilder.Insert(0, "update LCPaymentDetail set ")
        sqlCommand = stringBuilder.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)
        If lcpaymentdetail.LCApplicationId IsNot Nothing Then
            If lcpaymentdetail.LCApplicationId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, lcpaymentdetail.LCApplicationId)
            End If
        End If
        If lcpaymentdetail.PaymentDoc IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PaymentDoc"), DbType.String, lcpaymentdetail.PaymentDoc)
        End If
        If lcpaymentdetail.CreatedBy IsNot Nothing Then
            If lcpaymentdetail.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, lcpaymentdetail.CreatedBy)
            End If
        End If
        If lcpaymentdetail.CreatedOn IsNot Nothing Then
            If lcpaymentdetail.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, lcpaymentdetail.CreatedOn)
            End If
        End If
        If lcpaymentdetail.LastModifyBy IsNot Nothing Then
            If lcpaymentdetail.LastModifyBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, lcpaymentdetail.LastModifyBy)
            End If
        End If
        If lcpaymentdetail.LastModifiedOn IsNot Nothing Then
            If lcpaymentdetail.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, lcpaymentdetail.LastModifiedOn)
            End If
        End If
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LCPaymentDetailId"), DbType.Int32, lcpaymentdetail.LCPaymentDetailId)
        End If
		Try
			If transaction Is Nothing Then
               Return  db.ExecuteNonQuery(dbCommand)
			Else
               Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
			End If
		End Try
	End Function
	#End Region
	
	#Region "Delete Methods"
	''' <summary>
    ''' This method uses primary key fields to delete record. 
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <remarks>
    ''' </remarks>
	Public Shared Function Delete(ByVal lcpaymentdetail As LCPaymentDetail) As Integer
		Return Delete(lcpaymentdetail, Nothing, Nothing,String.Empty)		
	End Function
	''' <summary>
    ''' This method uses primary key fields to delete record. 
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Delete(ByVal lcpaymentdetail As LCPaymentDetail, ByVal transaction As DbTransaction) As Integer
        Return Delete(lcpaymentdetail, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method uses primary key fields to delete record. 
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Delete(ByVal lcpaymentdetail As LCPaymentDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(lcpaymentdetail, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' This method deletes record from MelleLio database according to specified where condition. 
    ''' </summary>
    ''' <param name="criteria">This parameter is used to pass where condition and create dynamic query</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes record from MelleLio database according to specified where condition. 
    ''' </summary>
    ''' <param name="criteria">This parameter is used to pass where condition and create dynamic query</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes record from MelleLio database according to specified where condition. 
    ''' </summary>
    ''' <param name="criteria">This parameter is used to pass where condition and create dynamic query</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes record from MelleLio database according to specified where condition. 
    ''' </summary>
    ''' <param name="LcPaymentDetail">Parameter to create object of entity class type</param>
    ''' <param name="criteria">This parameter is used to pass where condition and create dynamic query</param>
    ''' <param name="transaction">Parameter to create object of Db transaction class type</param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Delete(ByVal lcpaymentdetail As LCPaymentDetail, ByVal criteria As String, ByVal transaction As DbTransaction,ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As String = String.Empty
        Dim dbCommand As DbCommand
        Dim stringBuilder As New StringBuilder
        stringBuilder.AppendFormat("delete from LCPaymentDetail")
        If String.IsNullOrEmpty(criteria) Then
            stringBuilder.AppendFormat(" where LCPaymentDetailId =  {0}",db.BuildParameterName("LCPaymentDetailId"))
        Else
            stringBuilder.AppendFormat(" where {0}",criteria)
        End If
        sqlCommand = stringBuilder.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LCPaymentDetailId"), DbType.Int32, lcpaymentdetail.LCPaymentDetailId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand,transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
	#End Region
	
	#Region "Select Methods"
   Public Shared Function Retrieve(ByVal criteria As String,ByVal connectionStringName As String) As List(Of LCPaymentDetail)
        Dim sqlCommand As String = "select * from LCPaymentDetail"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand &= " where " & criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As IDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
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
    ''' This method is used to retrieve data from MelleLio database.
    ''' </summary>
    ''' <remarks> 
    ''' </remarks>
    Public Shared Function Retrieve() As List(Of LCPaymentDetail)

        Return Retrieve(String.Empty,String.Empty)
    End Function
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of LCPaymentDetail)

        Return Retrieve(criteria, String.Empty)
    End Function
    ''' <summary>
    ''' This method is used to build a single entity.
    ''' </summary>
    ''' <param name="@LcPaymentDetailId">Pass the @LcPaymentDetailId value to build object.</param>
    ''' <remarks>
    '''</remarks>
    Public Shared Function RetrieveByKey(ByVal lcpaymentdetailid As Integer,ByVal connectionStringName As String) As LCPaymentDetail

        Dim listLCPaymentDetail As List(Of LCPaymentDetail) = Retrieve(String.Format("LCPaymentDetailId = {0}", lcpaymentdetailid), connectionStringName)
        If listLCPaymentDetail.Count = 0 Then
            Return Nothing
        Else
            Return listLCPaymentDetail(0)
        End If
    End Function
    Public Shared Function RetrieveByKey(ByVal lcpaymentdetailid As Integer) As LCPaymentDetail

        Return RetrieveByKey(lcpaymentdetailid,String.Empty)
    End Function
	''' <summary>
    ''' This function is used to build a list of entities from a data reader.
    ''' </summary>
    ''' <param name="dataReader">Parameter to create object of Idata reader</param>
    ''' <remarks> 
    ''' </remarks>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of LCPaymentDetail)
        Dim listLCPaymentDetail As New List(Of LCPaymentDetail)
        While dataReader.Read()
		Dim lcpaymentdetail As New LCPaymentDetail
        If Not IsDBNull(dataReader("LCPaymentDetailId")) Then
            lcpaymentdetail.LCPaymentDetailId = CInt(dataReader("LCPaymentDetailId"))
        End If
        If Not IsDBNull(dataReader("LCApplicationId")) Then
            lcpaymentdetail.LCApplicationId = CInt(dataReader("LCApplicationId"))
        End If
        If Not IsDBNull(dataReader("PaymentDoc")) Then
            lcpaymentdetail.PaymentDoc = CStr(dataReader("PaymentDoc"))
        End If
        If Not IsDBNull(dataReader("CreatedBy")) Then
            lcpaymentdetail.CreatedBy = CInt(dataReader("CreatedBy"))
        End If
        If Not IsDBNull(dataReader("CreatedOn")) Then
            lcpaymentdetail.CreatedOn = CDate(dataReader("CreatedOn"))
        End If
        If Not IsDBNull(dataReader("LastModifyBy")) Then
            lcpaymentdetail.LastModifyBy = CInt(dataReader("LastModifyBy"))
        End If
        If Not IsDBNull(dataReader("LastModifiedOn")) Then
            lcpaymentdetail.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
        End If
        listLCPaymentDetail.Add(lcpaymentdetail)
        End While
        Return listLCPaymentDetail
    End Function
    ''' <summary>
    ''' Function to convert datatable to list of objects.
    ''' </summary>
    ''' <param name="dt">parameter to pass datatable</param>
    ''' <remarks> 
    ''' </remarks>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of LCPaymentDetail)
       If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim rows As DataRow
        Dim lcpaymentdetailList As New List(Of LCPaymentDetail)
        Dim lcpaymentdetail As New LCPaymentDetail
        Dim properties As PropertyInfo() = lcpaymentdetail.[GetType]().GetProperties()
        For i As Int32 = 0 To dt.Rows.Count - 1
            rows = DirectCast(dt.Rows(i), DataRow)
            lcpaymentdetail = New LCPaymentDetail()
            For Each [property] As PropertyInfo In properties
                If rows([property].Name) Is DBNull.Value Then
                    [property].SetValue(lcpaymentdetail, Nothing, Nothing)
                Else
                    [property].SetValue(lcpaymentdetail, rows([property].Name), Nothing)
                End If
            Next
            lcpaymentdetailList.Add(lcpaymentdetail)
        Next
        lcpaymentdetail = Nothing
        properties = Nothing
        Return lcpaymentdetailList
    End Function
    ''' <summary>
    ''' Function to Convert a list to DataTable
    ''' </summary>
    ''' <param name="lcpaymentdetailList">List of LCPaymentDetail objects to convert to datatable.</param>
    ''' <remarks>
    ''' </remarks>
     Public Shared Function ToDataTable(lcpaymentdetailList As List(Of LCPaymentDetail)) As DataTable
       If lcpaymentdetailList.Count = 0 Then
            Return Nothing
        End If
        Dim properties As PropertyInfo() = lcpaymentdetailList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim i As Integer = 0
        While i < properties.Length
            Dim [property] As PropertyInfo = properties(i)
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, System.Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i = i + 1
        End While
        Dim lcpaymentdetail As LCPaymentDetail
        Dim row As DataRow
        i = 0
        While i < lcpaymentdetailList.Count
            lcpaymentdetail = lcpaymentdetailList(i)
            row = dt.NewRow()
            For Each [property] As PropertyInfo In properties
                If [property].GetValue(lcpaymentdetail, Nothing) Is Nothing Then
                    row([property].Name) = DBNull.Value
                Else
                    row([property].Name) = [property].GetValue(lcpaymentdetail, Nothing)
                End If
            Next
            dt.Rows.Add(row)
            i = i + 1
        End While
        row = Nothing
        properties = Nothing
        Return dt
    End Function
	#End Region
	End Class
End Namespace
