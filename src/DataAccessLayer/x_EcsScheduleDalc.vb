#Region "Namespaces"
Imports System.Data.Common 
Imports System.Text 
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer


'''<summary>
'''Data access methods for the x_EcsSchedule table.
''' </summary>
Public Class x_EcsScheduleDalc

#Region "Insert Methods"

''' <summary>
''' This method inserts a record into the x_EcsSchedule table using DAAB
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
Public Shared Sub Insert(ByVal x_ecsschedule As x_EcsSchedule)

     Insert(x_ecsschedule,  CType(Nothing,DbTransaction), String.Empty, 0)
            
End Sub


''' <summary>
''' This method inserts a record into the x_EcsSchedule table using DAAB
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
Public Shared Sub Insert(ByVal x_ecsschedule As x_EcsSchedule, ByVal connectionStringName As String)

     Insert(x_ecsschedule,  CType(Nothing,DbTransaction), connectionStringName, 0)
            
End Sub

''' <summary>
''' This method inserts a record into the x_EcsSchedule table using DAAB
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="EcsScheduleId">out parameter returning the primary key value</param>
Public Shared Sub Insert(ByVal x_ecsschedule As x_EcsSchedule, ByRef EcsScheduleId As Integer)

     Insert(x_ecsschedule,  CType(Nothing,DbTransaction), String.Empty,EcsScheduleId)
            
End Sub
 
''' <summary>
''' This method inserts a record into the x_EcsSchedule table using DAAB
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
''' <param name="EcsScheduleId">out parameter returning the primary key value</param>
Public Shared Sub Insert(ByVal x_ecsschedule As x_EcsSchedule, ByVal connectionStringName As String, ByRef EcsScheduleId As Integer)

     Insert(x_ecsschedule, CType(Nothing,DbTransaction), connectionStringName, EcsScheduleId)
            
End Sub


''' <summary>
''' This method inserts a record into the x_EcsSchedule table using DAAB
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="transaction">DbTransaction object</param>
''' <param name="EcsScheduleId">out parameter returning the primary key value</param>
Public Shared Sub Insert(ByVal x_ecsschedule As x_EcsSchedule, ByVal transaction As DbTransaction, ByRef EcsScheduleId As Integer)

    Insert(x_ecsschedule, transaction, String.Empty, EcsScheduleId)
            
End Sub


''' <summary>
''' This method inserts a record into the x_EcsSchedule table using DAAB
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="transaction">DbTransaction object</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
Public Shared Sub Insert(ByVal x_ecsschedule As x_EcsSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

    Dim EcsScheduleId As Integer = 0
    Insert(x_ecsschedule, transaction, connectionStringName, EcsScheduleId)         
            
End Sub

 
''' <summary>
''' This method inserts a record into the x_EcsSchedule table using DAAB
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="transaction">DbTransaction object</param>
Public Shared Sub Insert(ByVal x_ecsschedule As x_EcsSchedule, ByVal transaction As DbTransaction)

     Dim EcsScheduleId As Integer = 0
     Insert(x_ecsschedule,transaction,String.Empty, EcsScheduleId)
            
End Sub

''' <summary>
''' This method inserts a record into the x_EcsSchedule table using DAAB
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="transaction">DbTransaction object</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
''' <param name="EcsScheduleId">out parameter returning the primary key value</param>
Public Shared Sub Insert(ByVal x_ecsschedule As x_EcsSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EcsScheduleId As Integer)

    Dim db As Database
    
	If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
   
    Dim dbCommand As DbCommand
    
    Dim sqlCommand As New StringBuilder
    sqlCommand.Append("insert into x_EcsSchedule(")

    sqlCommand.Append("[EcsMandateId], [AccountId], [ExpectedDate], [TotalInstallments], [CurrentInstallmentNumber], [EMI], [ExpectedBalance], [InterestRate], [ExpectedInterestAmount], [Status], [StatusDate], [ChequeReturnReasonId], [TransactionType], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
    sqlCommand.Append(") values( ")
    sqlCommand.AppendFormat("{0}", db.BuildParameterName("EcsMandateId"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExpectedDate"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TotalInstallments"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CurrentInstallmentNumber"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EMI"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExpectedBalance"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExpectedInterestAmount"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("StatusDate"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ChequeReturnReasonId"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
    sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
    sqlCommand.Append(")")
            
    sqlCommand.Append(" select scope_identity()")

    dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
    Dim objectValue As Object
    If x_ecsschedule.EcsMandateId IsNot Nothing   Then
    objectValue = x_ecsschedule.EcsMandateId
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("EcsMandateId"), DbType.Int32, objectValue)
    
    If x_ecsschedule.AccountId IsNot Nothing   Then
    objectValue = x_ecsschedule.AccountId
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, objectValue)
    
    If x_ecsschedule.ExpectedDate IsNot Nothing AndAlso x_ecsschedule.ExpectedDate.Value <> DateTime.MinValue   Then
    objectValue = x_ecsschedule.ExpectedDate
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("ExpectedDate"), DbType.DateTime, objectValue)
    
    If x_ecsschedule.TotalInstallments IsNot Nothing   Then
    objectValue = x_ecsschedule.TotalInstallments
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("TotalInstallments"), DbType.Int32, objectValue)
    
    If x_ecsschedule.CurrentInstallmentNumber IsNot Nothing   Then
    objectValue = x_ecsschedule.CurrentInstallmentNumber
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("CurrentInstallmentNumber"), DbType.Int32, objectValue)
    
    If x_ecsschedule.EMI IsNot Nothing   Then
    objectValue = x_ecsschedule.EMI
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("EMI"), DbType.Decimal, objectValue)
    
    If x_ecsschedule.ExpectedBalance IsNot Nothing   Then
    objectValue = x_ecsschedule.ExpectedBalance
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("ExpectedBalance"), DbType.Decimal, objectValue)
    
    If x_ecsschedule.InterestRate IsNot Nothing   Then
    objectValue = x_ecsschedule.InterestRate
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, objectValue)
    
    If x_ecsschedule.ExpectedInterestAmount IsNot Nothing   Then
    objectValue = x_ecsschedule.ExpectedInterestAmount
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("ExpectedInterestAmount"), DbType.Decimal, objectValue)
    
    If x_ecsschedule.Status IsNot Nothing   Then
    objectValue = x_ecsschedule.Status
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.String, objectValue)
    
    If x_ecsschedule.StatusDate IsNot Nothing AndAlso x_ecsschedule.StatusDate.Value <> DateTime.MinValue   Then
    objectValue = x_ecsschedule.StatusDate
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("StatusDate"), DbType.DateTime, objectValue)
    
    If x_ecsschedule.ChequeReturnReasonId IsNot Nothing   Then
    objectValue = x_ecsschedule.ChequeReturnReasonId
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, objectValue)
    
    If x_ecsschedule.TransactionType IsNot Nothing   Then
    objectValue = x_ecsschedule.TransactionType
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, objectValue)
    
    If x_ecsschedule.CreatedBy IsNot Nothing   Then
    objectValue = x_ecsschedule.CreatedBy
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
    
    If x_ecsschedule.CreatedOn IsNot Nothing AndAlso x_ecsschedule.CreatedOn.Value <> DateTime.MinValue   Then
    objectValue = x_ecsschedule.CreatedOn
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
    
    If x_ecsschedule.LastModifiedBy IsNot Nothing   Then
    objectValue = x_ecsschedule.LastModifiedBy
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
    
    If x_ecsschedule.LastModifiedOn IsNot Nothing AndAlso x_ecsschedule.LastModifiedOn.Value <> DateTime.MinValue   Then
    objectValue = x_ecsschedule.LastModifiedOn
    Else
    objectValue = DBNull.Value
    End If

    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
    
    Try
      If transaction Is Nothing Then
           EcsScheduleId = CInt(db.ExecuteScalar(dbCommand))
         
      Else
          EcsScheduleId = CInt(db.ExecuteScalar(dbCommand, transaction))
         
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

#Region "Update Methods"

''' <summary>
''' This method updates a record in the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
Public Shared Function Update(ByVal x_ecsschedule As x_EcsSchedule) As Integer

    Dim result As Integer = Update(x_ecsschedule, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
    Return result

End Function

''' <summary>
''' This method updates a record in the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="transaction">DbTransaction object</param>
Public Shared Function Update(ByVal x_ecsschedule As x_EcsSchedule, ByVal transaction As DbTransaction) As Integer

    Dim result As Integer = Update(x_ecsschedule, Nothing, transaction, String.Empty)
    Return result

End Function

''' <summary>
''' This method updates a record in the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="transaction">DbTransaction object</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
Public Shared Function Update(ByVal x_ecsschedule As x_EcsSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

    Dim result As Integer = Update(x_ecsschedule, Nothing, transaction, connectionStringName)
    Return result

End Function


''' <summary>
''' This method updates a record in the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="criteria">Record identifying criteria</param>
Public Shared Function Update(ByVal x_ecsschedule As x_EcsSchedule, ByVal criteria As String) As Integer

    Dim result As Integer = Update(x_ecsschedule, criteria, Nothing, String.Empty)
    Return result

End Function

''' <summary>
''' This method updates a record in the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="criteria">Record identifying criteria</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
Public Shared Function Update(ByVal x_ecsschedule As x_EcsSchedule, ByVal criteria As String, ByVal connectionStringName As String) As Integer

    Dim result As Integer = Update(x_ecsschedule, criteria, Nothing, connectionStringName)
    Return result

End Function

''' <summary>
''' This method updates a record in the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="criteria">Record identifying criteria</param>
''' <param name="transaction">DbTransaction object</param>
Public Shared Function Update(ByVal x_ecsschedule As x_EcsSchedule, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

    Dim result As Integer = Update(x_ecsschedule, criteria, transaction, String.Empty)
    Return result

End Function

''' <summary>
''' This method updates a record in the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="criteria">Record identifying criteria</param>
''' <param name="transaction">DbTransaction object</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
Public Shared Function Update(ByVal x_ecsschedule As x_EcsSchedule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

    Dim db As Database
    
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    
    Dim dbCommand As DbCommand
    
    Dim sqlCommand As New StringBuilder
    
    If x_ecsschedule.EcsMandateId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("EcsMandateId = {0}", db.BuildParameterName("EcsMandateId"))
    End If
    
    If x_ecsschedule.AccountId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
    End If
    
    If x_ecsschedule.ExpectedDate IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("ExpectedDate = {0}", db.BuildParameterName("ExpectedDate"))
    End If
    
    If x_ecsschedule.TotalInstallments IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("TotalInstallments = {0}", db.BuildParameterName("TotalInstallments"))
    End If
    
    If x_ecsschedule.CurrentInstallmentNumber IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("CurrentInstallmentNumber = {0}", db.BuildParameterName("CurrentInstallmentNumber"))
    End If
    
    If x_ecsschedule.EMI IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("EMI = {0}", db.BuildParameterName("EMI"))
    End If
    
    If x_ecsschedule.ExpectedBalance IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("ExpectedBalance = {0}", db.BuildParameterName("ExpectedBalance"))
    End If
    
    If x_ecsschedule.InterestRate IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
    End If
    
    If x_ecsschedule.ExpectedInterestAmount IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("ExpectedInterestAmount = {0}", db.BuildParameterName("ExpectedInterestAmount"))
    End If
    
    If x_ecsschedule.Status IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
    End If
    
    If x_ecsschedule.StatusDate IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("StatusDate = {0}", db.BuildParameterName("StatusDate"))
    End If
    
    If x_ecsschedule.ChequeReturnReasonId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("ChequeReturnReasonId = {0}", db.BuildParameterName("ChequeReturnReasonId"))
    End If
    
    If x_ecsschedule.TransactionType IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
    End If
    
    If x_ecsschedule.CreatedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
    End If
    
    If x_ecsschedule.CreatedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
    End If
    
    If x_ecsschedule.LastModifiedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
    End If
    
    If x_ecsschedule.LastModifiedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
            sqlCommand.Append(", ")
        End If
        
        sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
    End If
    
    If sqlCommand.Length = 0 Then
        Return 0
    End If

    If String.IsNullOrEmpty(criteria) Then
        sqlCommand.AppendFormat("  where  EcsScheduleId = {0}", db.BuildParameterName("EcsScheduleId"))
    Else
        sqlCommand.AppendFormat(" where {0}", criteria)
    End If
      
    sqlCommand.Insert(0, "update x_EcsSchedule set ")
    
    dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
    
    If x_ecsschedule.EcsMandateId IsNot Nothing Then
        If x_ecsschedule.EcsMandateId = Int32.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EcsMandateId"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("EcsMandateId"), DbType.Int32, x_ecsschedule.EcsMandateId)
        End If
    End If
    
    If x_ecsschedule.AccountId IsNot Nothing Then
        If x_ecsschedule.AccountId = Int32.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_ecsschedule.AccountId)
        End If
    End If
    
    If x_ecsschedule.ExpectedDate IsNot Nothing Then
        If x_ecsschedule.ExpectedDate = DateTime.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ExpectedDate"), DbType.DateTime, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("ExpectedDate"), DbType.DateTime, x_ecsschedule.ExpectedDate)
        End If
    End If
    
    If x_ecsschedule.TotalInstallments IsNot Nothing Then
        If x_ecsschedule.TotalInstallments = Int32.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TotalInstallments"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("TotalInstallments"), DbType.Int32, x_ecsschedule.TotalInstallments)
        End If
    End If
    
    If x_ecsschedule.CurrentInstallmentNumber IsNot Nothing Then
        If x_ecsschedule.CurrentInstallmentNumber = Int32.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CurrentInstallmentNumber"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CurrentInstallmentNumber"), DbType.Int32, x_ecsschedule.CurrentInstallmentNumber)
        End If
    End If
    
    If x_ecsschedule.EMI IsNot Nothing Then
        If x_ecsschedule.EMI = Decimal.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EMI"), DbType.Decimal, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("EMI"), DbType.Decimal, x_ecsschedule.EMI)
        End If
    End If
    
    If x_ecsschedule.ExpectedBalance IsNot Nothing Then
        If x_ecsschedule.ExpectedBalance = Decimal.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ExpectedBalance"), DbType.Decimal, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("ExpectedBalance"), DbType.Decimal, x_ecsschedule.ExpectedBalance)
        End If
    End If
    
    If x_ecsschedule.InterestRate IsNot Nothing Then
        If x_ecsschedule.InterestRate = Decimal.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, x_ecsschedule.InterestRate)
        End If
    End If
    
    If x_ecsschedule.ExpectedInterestAmount IsNot Nothing Then
        If x_ecsschedule.ExpectedInterestAmount = Decimal.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ExpectedInterestAmount"), DbType.Decimal, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("ExpectedInterestAmount"), DbType.Decimal, x_ecsschedule.ExpectedInterestAmount)
        End If
    End If
    
    If x_ecsschedule.Status IsNot Nothing Then
        db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.String, x_ecsschedule.Status)
    End If
    
    If x_ecsschedule.StatusDate IsNot Nothing Then
        If x_ecsschedule.StatusDate = DateTime.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("StatusDate"), DbType.DateTime, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("StatusDate"), DbType.DateTime, x_ecsschedule.StatusDate)
        End If
    End If
    
    If x_ecsschedule.ChequeReturnReasonId IsNot Nothing Then
        If x_ecsschedule.ChequeReturnReasonId = Int32.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, x_ecsschedule.ChequeReturnReasonId)
        End If
    End If
    
    If x_ecsschedule.TransactionType IsNot Nothing Then
        If x_ecsschedule.TransactionType = Int32.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, x_ecsschedule.TransactionType)
        End If
    End If
    
    If x_ecsschedule.CreatedBy IsNot Nothing Then
        If x_ecsschedule.CreatedBy = Int32.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_ecsschedule.CreatedBy)
        End If
    End If
    
    If x_ecsschedule.CreatedOn IsNot Nothing Then
        If x_ecsschedule.CreatedOn = DateTime.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_ecsschedule.CreatedOn)
        End If
    End If
    
    If x_ecsschedule.LastModifiedBy IsNot Nothing Then
        If x_ecsschedule.LastModifiedBy = Int32.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_ecsschedule.LastModifiedBy)
        End If
    End If
    
    If x_ecsschedule.LastModifiedOn IsNot Nothing Then
        If x_ecsschedule.LastModifiedOn = DateTime.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
        Else
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ecsschedule.LastModifiedOn)
        End If
    End If
    
    If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(dbCommand, db.BuildParameterName("EcsScheduleId"), DbType.Int32, x_ecsschedule.EcsScheduleId)
    End If
    
    
    Try
        Dim result As Integer
        
        If transaction Is Nothing Then
            result = db.ExecuteNonQuery(dbCommand)
        Else
            result = db.ExecuteNonQuery(dbCommand, transaction)
        End If
        
        Return result
    Catch ex As Exception
        Throw ex
    Finally
        If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
            dbCommand.Connection.Close()
        End If
    End Try

End Function

#End Region

#Region "Delete Methods"
''' <summary>
''' This method deletes a record from the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
Public Shared Function Delete(ByVal x_ecsschedule As x_EcsSchedule) As Integer

	Dim result As Integer = Delete(x_ecsschedule, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)

    Return result

End Function

''' <summary>
''' This method deletes a record from the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="transaction">DbTransaction object</param>
Public Shared Function Delete(ByVal x_ecsschedule As x_EcsSchedule, ByVal transaction As DbTransaction) As Integer

	Dim result As Integer = Delete(x_ecsschedule, Nothing, transaction, String.Empty)

    Return result

End Function

''' <summary>
''' This method deletes a record from the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="transaction">DbTransaction object</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
Public Shared Function Delete(ByVal x_ecsschedule As x_EcsSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

	Dim result as Integer = Delete(x_ecsschedule, Nothing, transaction, connectionStringName)

    Return result
    
End Function

''' <summary>
''' This method deletes a record from the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="criteria">Record identifying criteria</param>
Public Shared Function Delete(ByVal criteria As String) As Integer

	Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
	
	Return result

End Function


''' <summary>
''' This method deletes a record from the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="criteria">Record identifying criteria</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

	Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
	
	Return result

End Function

''' <summary>
''' This method deletes a record from the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="criteria">Record identifying criteria</param>
''' <param name="transaction">DbTransaction object</param>
Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

	Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
	
	Return result

End Function

''' <summary>
''' This method deletes a record from the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="x_ecsschedule">Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</param>
''' <param name="criteria">Record identifying criteria</param>
''' <param name="transaction">DbTransaction object</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
Public Shared Function Delete(ByVal x_ecsschedule As x_EcsSchedule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

    Dim db As Database
    
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dbCommand As DbCommand
    Dim sqlCommand As New StringBuilder

    sqlCommand.AppendFormat("delete from x_EcsSchedule")

    If String.IsNullOrEmpty(criteria) Then
        sqlCommand.AppendFormat(" where EcsScheduleId =  {0}", db.BuildParameterName("EcsScheduleId"))
    Else
        sqlCommand.AppendFormat(" where {0}", criteria)
    End If

    dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

    If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(dbCommand, db.BuildParameterName("EcsScheduleId"), DbType.Int32, x_ecsschedule.EcsScheduleId)
    End If
    Try
        Dim result As Integer

        If transaction Is Nothing Then
            result = db.ExecuteNonQuery(dbCommand)
        Else
            result = db.ExecuteNonQuery(dbCommand, transaction)
        End If

        Return result
    Catch ex As Exception
        Throw ex
    Finally
        If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
            dbCommand.Connection.Close()
        End If
    End Try

End Function

#End Region

#Region "Select Or Get Methods"

''' <summary>
''' This method selects a record from the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="criteria">Record identifying criteria</param>
''' <param name="connectionStringName">ConnectionStringName to be used other than the default.</param>
''' <returns>A list of type x_EcsSchedule</returns>
Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_EcsSchedule)

    Dim sqlCommand As String = "select * from x_EcsSchedule"

    If Not String.IsNullOrEmpty(criteria) Then
        sqlCommand += " where " + criteria
    End If

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim reader As DbDataReader = Nothing

    Try
        reader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
        Return BuildList(reader)
    Catch ex As Exception
        Throw ex
    Finally
        If (reader IsNot Nothing) AndAlso (Not reader.IsClosed) Then
            reader.Close()
        End If
    End Try

End Function


Public Shared Function Retrieve() As List(Of x_EcsSchedule)

	Dim result As List(Of x_EcsSchedule) = Retrieve(String.Empty, String.Empty)
	Return result

End Function

Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_EcsSchedule)

	Dim result As List(Of x_EcsSchedule) = Retrieve(criteria, String.Empty)
	Return result

End Function

''' <summary>
''' This method selects a record from the x_EcsSchedule table using DAAB.
''' </summary>
''' <param name="ecsscheduleid">Primary Key</param>
''' <returns>Model bean of type x_EcsSchedule for the corresponding DB table x_EcsSchedule</returns>
Public Shared Function RetrieveByKey(ByVal ecsscheduleid As Integer, ByVal connectionStringName As String) As  x_EcsSchedule
  
  Dim result As  List(Of x_EcsSchedule)   = Retrieve(String.Format("EcsScheduleId = {0}", ecsscheduleid), connectionStringName)
            
  If result.Count = 0 Then
     Return Nothing    
  Else
    Return result(0)
  End If      
         
End Function

Public Shared Function RetrieveByKey(ByVal ecsscheduleid As Integer) As  x_EcsSchedule

	Dim result As  x_EcsSchedule = RetrieveByKey(ecsscheduleid, String.Empty)
	Return result

End Function


 
	
#End Region

#Region "Build Method"

''' <summary>
''' This method builds a list of objects
''' </summary>
''' <param name="dataReader">DbDataReader object</param>
''' <returns>A list of type x_EcsSchedule</returns>
Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_EcsSchedule)

    Dim list As New List(Of x_EcsSchedule)()

    While dataReader.Read()
        Dim x_ecsschedule As New x_EcsSchedule()
        
        If Not IsDBNull(dataReader("EcsScheduleId")) Then
            x_ecsschedule.EcsScheduleId = CInt(dataReader("EcsScheduleId"))
        End If
        
        If Not IsDBNull(dataReader("EcsMandateId")) Then
            x_ecsschedule.EcsMandateId = CInt(dataReader("EcsMandateId"))
        End If
        
        If Not IsDBNull(dataReader("AccountId")) Then
            x_ecsschedule.AccountId = CInt(dataReader("AccountId"))
        End If
        
        If Not IsDBNull(dataReader("ExpectedDate")) Then
            x_ecsschedule.ExpectedDate = CDate(dataReader("ExpectedDate"))
        End If
        
        If Not IsDBNull(dataReader("TotalInstallments")) Then
            x_ecsschedule.TotalInstallments = CInt(dataReader("TotalInstallments"))
        End If
        
        If Not IsDBNull(dataReader("CurrentInstallmentNumber")) Then
            x_ecsschedule.CurrentInstallmentNumber = CInt(dataReader("CurrentInstallmentNumber"))
        End If
        
        If Not IsDBNull(dataReader("EMI")) Then
            x_ecsschedule.EMI = CDec(dataReader("EMI"))
        End If
        
        If Not IsDBNull(dataReader("ExpectedBalance")) Then
            x_ecsschedule.ExpectedBalance = CDec(dataReader("ExpectedBalance"))
        End If
        
        If Not IsDBNull(dataReader("InterestRate")) Then
            x_ecsschedule.InterestRate = CDec(dataReader("InterestRate"))
        End If
        
        If Not IsDBNull(dataReader("ExpectedInterestAmount")) Then
            x_ecsschedule.ExpectedInterestAmount = CDec(dataReader("ExpectedInterestAmount"))
        End If
        
        If Not IsDBNull(dataReader("Status")) Then
            x_ecsschedule.Status = CStr(dataReader("Status"))
        End If
        
        If Not IsDBNull(dataReader("StatusDate")) Then
            x_ecsschedule.StatusDate = CDate(dataReader("StatusDate"))
        End If
        
        If Not IsDBNull(dataReader("ChequeReturnReasonId")) Then
            x_ecsschedule.ChequeReturnReasonId = CInt(dataReader("ChequeReturnReasonId"))
        End If
        
        If Not IsDBNull(dataReader("TransactionType")) Then
            x_ecsschedule.TransactionType = CInt(dataReader("TransactionType"))
        End If
        
        If Not IsDBNull(dataReader("CreatedBy")) Then
            x_ecsschedule.CreatedBy = CInt(dataReader("CreatedBy"))
        End If
        
        If Not IsDBNull(dataReader("CreatedOn")) Then
            x_ecsschedule.CreatedOn = CDate(dataReader("CreatedOn"))
        End If
        
        If Not IsDBNull(dataReader("LastModifiedBy")) Then
            x_ecsschedule.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
        End If
        
        If Not IsDBNull(dataReader("LastModifiedOn")) Then
            x_ecsschedule.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
        End If
        

        list.Add(x_ecsschedule)
    End While

    Return list

End Function

#End Region

#Region "Custom Methods"

''' <summary>
''' This method builds a list of objects
''' </summary>
''' <param name="dt">DataTable object</param>
''' <returns>A list of type x_EcsSchedule</returns>
Public Shared Function ToListOfObjects(ByVal dt as DataTable) as List(Of x_EcsSchedule)

	If dt.Rows.Count = 0 then
		Return Nothing
	End If

	Dim list as New List(Of x_EcsSchedule)
    Dim currentData As x_EcsSchedule = new x_EcsSchedule()
	Dim rows as Integer = dt.Rows.Count	
	Dim row as DataRow
	Dim i as Integer = 0
	Dim props as PropertyInfo() = currentData.GetType.GetProperties()

	For i=0 To rows - 1 step 1
		row = dt.Rows(i)
		currentData = new x_EcsSchedule()
		For Each prop As PropertyInfo in props
			If row(prop.Name) Is DBNull.Value Then	
				prop.SetValue(currentData, Nothing, nothing)
			Else
				prop.SetValue(currentData, row(prop.Name), Nothing)
			End If			
		Next
	    list.Add(currentData)
	Next

    currentData = Nothing
	props = nothing
	Return list

End Function

''' <summary>
''' This method returns a DataTable
''' </summary>
''' <returns>DataTable object</returns>
Public Shared Function ToDataTable(ByVal x_ecsscheduleList As List(Of x_EcsSchedule)) As DataTable

	If x_ecsscheduleList.Count = 0 then
		Return Nothing
	End If

	Dim props as PropertyInfo() = x_ecsscheduleList(0).GetType.GetProperties()
    Dim dt as New DataTable
   
	Dim i As Integer = 0
	Do While i < props.Length
		Dim objProperty As PropertyInfo = CType(props(i), PropertyInfo)
		If objProperty.PropertyType.IsGenericType Then
			dt.Columns.Add(New DataColumn(objProperty.Name, [Type].GetType(objProperty.PropertyType.ToString.Substring(objProperty.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
		Else
			dt.Columns.Add(New DataColumn(objProperty.Name, objProperty.PropertyType))
		End If
	    i = i + 1
	Loop

    Dim currentData As x_EcsSchedule
	Dim row as DataRow
	Dim j As Integer = 0
	Do While j < x_ecsscheduleList.Count
    currentData = CType(x_ecsscheduleList(j), x_EcsSchedule)
	row = dt.NewRow()
			
	For Each prop As PropertyInfo In props
		If prop.GetValue(currentData,Nothing) Is Nothing Then
			row(prop.Name) = DBNull.Value
		Else
			row(prop.Name) = prop.GetValue(currentData, Nothing)
  		End If
	Next
	dt.Rows.Add(row)
	j += 1
	Loop
	
	row = Nothing
	props = Nothing

	Return dt
End Function

#End Region

End Class
	
End Namespace
