Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	Public Class x_NHFCollectionDalc	
#Region "Constructor"
		
#End Region		
	
#Region "Public Methods"
#Region "Insert methods"
		
    ''' <summary>
    ''' This method inserts a record into the x_NHFCollection table.
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    Public Shared Sub Insert(x_nhfcollection As x_NHFCollection)
      Dim NHFCollectionId As Int32 = 0
      Insert(x_nhfcollection, Nothing, String.Empty, NHFCollectionId)   
    End Sub	
    ''' <summary>
    ''' This  method inserts a record into the x_NHFCollection table.
    ''' </summary> 
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="connectionStringName">A connectionstring name from the config file</param>
    Public Shared Sub Insert(x_nhfcollection As x_NHFCollection, connectionStringName As String)
      Dim NHFCollectionId As Int32 = 0
       Insert(x_nhfcollection, Nothing, connectionStringName, NHFCollectionId)   
    End Sub
    ''' <summary>
    ''' This  method inserts a record into the x_NHFCollection table.
    ''' </summary>    
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    '''<param name="NHFCollectionId">A advance <see cref="Int32"/>NHFCollection Id.</param>
    Public Shared Sub Insert(x_nhfcollection As x_NHFCollection, ByRef NHFCollectionId As Int32)
        Insert(x_nhfcollection, Nothing, String.Empty, NHFCollectionId)   
    End Sub
    ''' <summary>
    ''' This  method inserts a record into the x_NHFCollection table.
    ''' </summary> 
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="connectionStringName">A connectionstring name from the congif file</param>
    '''<param name="NHFCollectionId">A advance <see cref="Int32"/>NHFCollection Id.</param>
    Public Shared Sub Insert(x_nhfcollection As x_NHFCollection, connectionStringName As String, ByRef NHFCollectionId As Int32)
        Insert(x_nhfcollection, Nothing, connectionStringName, NHFCollectionId)   
    End Sub
    ''' <summary>
    ''' This  method inserts a record into the x_NHFCollection table.
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="transaction">A DbTransaction object to insert the record</param>
    '''<param name="NHFCollectionId">A advance <see cref="Int32"/>NHFCollection Id.</param>
    Public Shared Sub Insert(x_nhfcollection As x_NHFCollection, transaction As DbTransaction, ByRef NHFCollectionId As Int32)
        Insert(x_nhfcollection, transaction, String.Empty, NHFCollectionId)   
    End Sub
    ''' <summary>
    ''' This  method inserts a record into the x_NHFCollection table.
    ''' </summary> 
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="transaction">A DbTransaction object to insert the record</param>
    '''<param name="connectionStringName">A connectionstring name from the congif file</param>
    Public Shared Sub Insert(x_nhfcollection As x_NHFCollection, transaction As DbTransaction, connectionStringName As String)
      Dim NHFCollectionId As Int32 = 0
      Insert(x_nhfcollection, transaction, connectionStringName, NHFCollectionId)   
    End Sub
    ''' <summary>
    ''' This  method inserts a record into the x_NHFCollection table.
    ''' </summary> 
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="transaction">A DbTransaction object to insert the record</param>
    Public Shared Sub Insert(x_nhfcollection As x_NHFCollection, transaction As DbTransaction)
      Dim NHFCollectionId As Int32 = 0
      Insert(x_nhfcollection, transaction, String.Empty, NHFCollectionId)   
    End Sub
    
    ''' <summary>
    ''' This method inserts a record into the x_NHFCollection table.
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="transaction">A DbTransaction object to insert the record</param>
    '''<param name="connectionStringName">A connectionstring name from the congif file</param>
    '''<param name="NHFCollectionId">Advance NHFCollectionId of the x_NHFCollection table</param>
    Public Shared Sub Insert(x_nhfcollection As x_NHFCollection, transaction As DbTransaction, connectionStringName As String, ByRef NHFCollectionId As Int32)
      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dbCommand As DbCommand
      Dim sqlCommand As New StringBuilder()
      sqlCommand.Append("insert into x_NHFCollection(")
      sqlCommand.Append("[ClientId], [BatchNumber], [SheetDate], [SheetAmount], [NoOfMonths], [ValueDate], [Source], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [PassedBy], [NHFCollectionDataFileId]")
      sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ClientId"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BatchNumber"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SheetDate"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SheetAmount"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NoOfMonths"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ValueDate"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Source"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))        
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NHFCollectionDataFileId"))       
      sqlCommand.Append(")")

      sqlCommand.Append(" select scope_identity()")

      dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
       Dim paramValue As Object
      If x_nhfcollection.ClientId IsNot Nothing Then
       paramValue = x_nhfcollection.ClientId
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, paramValue)
      
       If x_nhfcollection.BatchNumber IsNot Nothing Then
       paramValue = x_nhfcollection.BatchNumber
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("BatchNumber"), DbType.String, paramValue)
      
       If x_nhfcollection.SheetDate IsNot Nothing AndAlso x_nhfcollection.SheetDate.Value <> DateTime.MinValue Then
       paramValue = x_nhfcollection.SheetDate
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("SheetDate"), DbType.DateTime, paramValue)
      
       If x_nhfcollection.SheetAmount IsNot Nothing Then
       paramValue = x_nhfcollection.SheetAmount
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("SheetAmount"), DbType.Decimal, paramValue)
      
       If x_nhfcollection.NoOfMonths IsNot Nothing Then
       paramValue = x_nhfcollection.NoOfMonths
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("NoOfMonths"), DbType.Int32, paramValue)
      
       If x_nhfcollection.ValueDate IsNot Nothing AndAlso x_nhfcollection.ValueDate.Value <> DateTime.MinValue Then
       paramValue = x_nhfcollection.ValueDate
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("ValueDate"), DbType.DateTime, paramValue)
      
       If x_nhfcollection.Source IsNot Nothing Then
       paramValue = x_nhfcollection.Source
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.Int32, paramValue)
      
       If x_nhfcollection.CreatedBy IsNot Nothing Then
       paramValue = x_nhfcollection.CreatedBy
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
      
       If x_nhfcollection.CreatedOn IsNot Nothing AndAlso x_nhfcollection.CreatedOn.Value <> DateTime.MinValue Then
       paramValue = x_nhfcollection.CreatedOn
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
      
       If x_nhfcollection.LastModifiedBy IsNot Nothing Then
       paramValue = x_nhfcollection.LastModifiedBy
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
      
       If x_nhfcollection.LastModifiedOn IsNot Nothing AndAlso x_nhfcollection.LastModifiedOn.Value <> DateTime.MinValue Then
       paramValue = x_nhfcollection.LastModifiedOn
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
      
       If x_nhfcollection.PassedBy IsNot Nothing Then
       paramValue = x_nhfcollection.PassedBy
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, paramValue)
      
       If x_nhfcollection.NHFCollectionDataFileId IsNot Nothing Then
       paramValue = x_nhfcollection.NHFCollectionDataFileId
      Else
       paramValue = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionDataFileId"), DbType.Int32, paramValue)
      
      Try
        If transaction Is Nothing Then
          NHFCollectionId = CInt(db.ExecuteScalar(dbCommand))
        Else
          NHFCollectionId = CInt(db.ExecuteScalar(dbCommand, transaction))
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
    ''' This method updates a record in the x_NHFCollection table.
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    Public Shared Function Update(x_nhfcollection As x_NHFCollection) As Integer
      Return Update(x_nhfcollection, Nothing, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method updates a record in the x_NHFCollection table. 
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="transaction">A DbTransaction object to update the record.</param>
    Public Shared Function Update(x_nhfcollection As x_NHFCollection, transaction As DbTransaction) As Integer
      Return Update(x_nhfcollection, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method updates a record in the x_NHFCollection table. 
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="transaction">A DbTransaction object to update the record.</param>
    ''' <param name="connectionStringName">A connectionstring name from the config file</param>
    Public Shared Function Update(x_nhfcollection As x_NHFCollection, transaction As DbTransaction, connectionStringName As String) As Integer
      Return Update(x_nhfcollection, Nothing, transaction, connectionStringName)
    End Function
		
    ''' <summary>
    ''' This method updates a record in the x_NHFCollection table.
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="criteria">The criteria expression to update a record.</param>
    Public Shared Function Update(x_nhfcollection As x_NHFCollection, criteria As String) As Integer
      Return Update(x_nhfcollection, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method  updates a record in the x_NHFCollection table.
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="criteria">The criteria expression to update a record.</param>
    ''' <param name="connectionStringName">A connectionstring name </param>
    Public Shared Function Update(x_nhfcollection As x_NHFCollection, criteria As String, connectionStringName As String) As Integer
      Return Update(x_nhfcollection, criteria, Nothing, connectionStringName)
    End Function
    
		
    
    ''' <summary>
    ''' This method updates a record in the x_NHFCollection table.
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="criteria">The criteria expression to update a record.</param>
    ''' <param name="transaction">A DbTransaction object to update the record.</param>
    Public Shared Function Update(x_nhfcollection As x_NHFCollection, criteria As String, transaction As DbTransaction) As Integer
      Return Update(x_nhfcollection, criteria, transaction, String.Empty)
    End Function																	
							
    ''' <summary>
    ''' This method updates a record in the x_NHFCollection table.
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="criteria">The criteria expression to update a record.</param>
    ''' <param name="transaction">A DbTransaction object to update the record.</param>
    ''' <param name="connectionStringName">A connectionstring name </param>
    Public Shared Function Update(x_nhfcollection As x_NHFCollection, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dbCommand As DbCommand
      Dim sqlCommand As New StringBuilder()
      
       If x_nhfcollection.ClientId IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("ClientId = {0}", db.BuildParameterName("ClientId"))
      End If	
      
       If x_nhfcollection.BatchNumber IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("BatchNumber = {0}", db.BuildParameterName("BatchNumber"))
      End If	
      
       If x_nhfcollection.SheetDate IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("SheetDate = {0}", db.BuildParameterName("SheetDate"))
      End If	
      
       If x_nhfcollection.SheetAmount IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("SheetAmount = {0}", db.BuildParameterName("SheetAmount"))
      End If	
      
       If x_nhfcollection.NoOfMonths IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("NoOfMonths = {0}", db.BuildParameterName("NoOfMonths"))
      End If	
      
       If x_nhfcollection.ValueDate IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("ValueDate = {0}", db.BuildParameterName("ValueDate"))
      End If	
      
       If x_nhfcollection.Source IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("Source = {0}", db.BuildParameterName("Source"))
      End If	
      
       If x_nhfcollection.CreatedBy IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
      End If	
      
       If x_nhfcollection.CreatedOn IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
      End If	
      
       If x_nhfcollection.LastModifiedBy IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
      End If	
      
       If x_nhfcollection.LastModifiedOn IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
      End If	
      
       If x_nhfcollection.PassedBy IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
      End If	
      
       If x_nhfcollection.NHFCollectionDataFileId IsNot Nothing Then
       If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
       sqlCommand.Append(", ")
       End If
       sqlCommand.AppendFormat("NHFCollectionDataFileId = {0}", db.BuildParameterName("NHFCollectionDataFileId"))
      End If	
      
      If sqlCommand.Length = 0 Then
        Return 0
      End If
       
      If String.IsNullOrEmpty(criteria) Then
 				sqlCommand.AppendFormat("  where  NHFCollectionId = {0}", db.BuildParameterName("NHFCollectionId"))
      Else
 				sqlCommand.AppendFormat(" where {0}", criteria)
      End If

      sqlCommand.Insert(0, "update x_NHFCollection set ")
			
      dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
      
       If x_nhfcollection.ClientId IsNot Nothing Then
       If x_nhfcollection.ClientId.Value = Integer.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, x_nhfcollection.ClientId)
       End If
      End If	
      
       If x_nhfcollection.BatchNumber IsNot Nothing Then
       db.AddInParameter(dbCommand, db.BuildParameterName("BatchNumber"), DbType.String, x_nhfcollection.BatchNumber)
      End If	
      
       If x_nhfcollection.SheetDate IsNot Nothing Then
       If x_nhfcollection.SheetDate.Value = DateTime.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("SheetDate"), DbType.DateTime, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("SheetDate"), DbType.DateTime, x_nhfcollection.SheetDate)
       End If
      End If	
      
       If x_nhfcollection.SheetAmount IsNot Nothing Then
       If x_nhfcollection.SheetAmount.Value = Decimal.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("SheetAmount"), DbType.Decimal, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("SheetAmount"), DbType.Decimal, x_nhfcollection.SheetAmount)
       End If
      End If	
      
       If x_nhfcollection.NoOfMonths IsNot Nothing Then
       If x_nhfcollection.NoOfMonths.Value = Integer.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("NoOfMonths"), DbType.Int32, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("NoOfMonths"), DbType.Int32, x_nhfcollection.NoOfMonths)
       End If
      End If	
      
       If x_nhfcollection.ValueDate IsNot Nothing Then
       If x_nhfcollection.ValueDate.Value = DateTime.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("ValueDate"), DbType.DateTime, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("ValueDate"), DbType.DateTime, x_nhfcollection.ValueDate)
       End If
      End If	
      
       If x_nhfcollection.Source IsNot Nothing Then
       If x_nhfcollection.Source.Value = Integer.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.Int32, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.Int32, x_nhfcollection.Source)
       End If
      End If	
      
       If x_nhfcollection.CreatedBy IsNot Nothing Then
       If x_nhfcollection.CreatedBy.Value = Integer.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_nhfcollection.CreatedBy)
       End If
      End If	
      
       If x_nhfcollection.CreatedOn IsNot Nothing Then
       If x_nhfcollection.CreatedOn.Value = DateTime.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_nhfcollection.CreatedOn)
       End If
      End If	
      
       If x_nhfcollection.LastModifiedBy IsNot Nothing Then
       If x_nhfcollection.LastModifiedBy.Value = Integer.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_nhfcollection.LastModifiedBy)
       End If
      End If	
      
       If x_nhfcollection.LastModifiedOn IsNot Nothing Then
       If x_nhfcollection.LastModifiedOn.Value = DateTime.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_nhfcollection.LastModifiedOn)
       End If
      End If	
      
       If x_nhfcollection.PassedBy IsNot Nothing Then
       If x_nhfcollection.PassedBy.Value = Integer.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_nhfcollection.PassedBy)
       End If
      End If	
      
       If x_nhfcollection.NHFCollectionDataFileId IsNot Nothing Then
       If x_nhfcollection.NHFCollectionDataFileId.Value = Integer.MinValue Then
       db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionDataFileId"), DbType.Int32, DBNull.Value)
       Else       
       db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionDataFileId"), DbType.Int32, x_nhfcollection.NHFCollectionDataFileId)
       End If
      End If	
      
      If String.IsNullOrEmpty(criteria) Then
      db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, x_nhfcollection.NHFCollectionId)
      End If

      Dim rowAffected = 0

      Try
        If transaction Is Nothing Then
          rowAffected = db.ExecuteNonQuery(dbCommand)
        Else
          rowAffected = db.ExecuteNonQuery(dbCommand, transaction)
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

      Return rowAffected

    End Function
   				
#End Region
		
#Region "Delete Methods"

    ''' <summary>
    ''' This method deletes a record from the x_NHFCollection table.
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    Public Shared Function Delete(x_nhfcollection As x_NHFCollection) As Integer
      Return Delete(x_nhfcollection, Nothing, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes a record from the x_NHFCollection table. 
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="transaction">A DbTransaction object to delete the record.</param>
    Public Shared Function Delete(x_nhfcollection As x_NHFCollection, transaction As DbTransaction) As Integer
			return Delete(x_nhfcollection, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes a record from the x_NHFCollection table. 
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="transaction">A DbTransaction object to delete the record.</param>
    ''' <param name="connectionStringName">A connectionstring name from the config file</param>
    Public shared Function Delete(x_nhfcollection As x_NHFCollection, transaction As DbTransaction, connectionStringName As String) As Integer
    	return Delete(x_nhfcollection, Nothing, transaction, connectionStringName)
    End Function
		
    ''' <summary>
    ''' This method deletes a record from the x_NHFCollection table. 
    ''' </summary>
    ''' <param name="criteria">The criteria string to delete a record.</param>
    Public Shared Function Delete(criteria As string) As Integer
      Return Delete(Nothing, criteria, Nothing, String.Empty)		
		End Function
		
    ''' <summary>
    ''' This method deletes a record from the x_NHFCollection table. 
    ''' </summary>
    ''' <param name="criteria">The criteria string to delete a record.</param>
    ''' <param name="connectionStringName">A connectionstring name from the config file</param>
    Public Shared Function Delete(criteria As string, connectionStringName As String) As Integer
    		Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function			
    ''' <summary>
    ''' This method deletes a record from the x_NHFCollection table. 
    ''' </summary>
    ''' <param name="criteria">The criteria string to delete a record.</param>
    ''' <param name="transaction">A DbTransaction object to delete the record.</param>
    Public Shared Function Delete(criteria As string, transaction As DbTransaction) As Integer
      Return Delete(Nothing, criteria, transaction, String.Empty)		
		End Function

    ''' <summary>
    ''' This method deletes a record from the x_NHFCollection table. 
    ''' </summary>
    ''' <param name="x_nhfcollection">A <see cref="x_NHFCollection"/> instance</param>
    ''' <param name="criteria">The criteria string to delete a record.</param>
    ''' <param name="transaction">A DbTransaction object to delete the record.</param>
    ''' <param name="connectionStringName">A connectionstring name from the config file</param>
    Public Shared Function Delete(x_nhfcollection As x_NHFCollection, criteria As string, transaction As DbTransaction, connectionStringName As String) As Integer
      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dbCommand As DbCommand
      Dim sqlCommand As New StringBuilder()
      sqlCommand.AppendFormat("delete from x_NHFCollection")
      If String.IsNullOrEmpty(criteria) Then
      sqlCommand.AppendFormat (" where NHFCollectionId =  {0}", db.BuildParameterName("NHFCollectionId"))
      Else
 				sqlCommand.AppendFormat(" where {0}", criteria)
 			End If

      dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
      If String.IsNullOrEmpty(criteria) Then
      db.AddInParameter(dbCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, x_nhfcollection.NHFCollectionId)
			End If
			
      Dim rowAffected As Int32


      Try
        If transaction Is Nothing Then
          rowAffected = db.ExecuteNonQuery(dbCommand)
        Else
          rowAffected = db.ExecuteNonQuery(dbCommand, transaction)
        End If
      Catch ex As Exception
        throw ex
      Finally
        If transaction Is Nothing Then
          If dbCommand.Connection IsNot Nothing Then
            If dbCommand.Connection.State = ConnectionState.Open Then
              dbCommand.Connection.Close()
            End If
          End If
        End If

      End Try

      Return rowAffected

    End Function

        
    #End Region
		
#Region "Select Methods"
    ''' <summary>
    ''' This method selects record(s) from the x_NHFCollection table.
    ''' </summary>
    ''' <param name="criteria">The criteria string to select record(s)</param>
    ''' <param name="connectionStringName">A connectionstring name from the config file</param>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_NHFCollection)
      Dim commandText = "select * from x_NHFCollection"

      If Not String.IsNullOrEmpty(criteria) Then
        commandText += " where " & criteria
      End If

      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dataReader As IDataReader = Nothing

      Try
        dataReader = db.ExecuteReader(CommandType.Text, commandText)
        Return BuildList(dataReader)
      Catch ex As Exception
        throw ex
      Finally
        If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
          dataReader.Close()
        End If
      End Try
    End Function
		
		
    ''' <summary>
    ''' This method selects record(s) from the x_NHFCollection table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_NHFCollection)
      Return Retrieve(String.Empty, String.Empty)
    End Function
			
    ''' <summary>
    ''' This method selects record(s) from the x_NHFCollection table.
    ''' </summary>
    ''' <param name="criteria">The criteria to select<see cref="x_NHFCollection"/> object.</param>
    Public Shared Function Retrieve(criteria As string) As List(Of x_NHFCollection)
      Return Retrieve(criteria, String.Empty)
    End Function
		
    ''' <summary>
    ''' This method selects a record from the x_NHFCollection table.
    ''' </summary>
    Public Shared Function RetrieveByKey(nhfcollectionid As Int32, connectionStringName As String) As x_NHFCollection
      Dim objList = Retrieve(String.Format("NHFCollectionId = {0}", nhfcollectionid), connectionStringName)
      If objList.Count = 0 Then
        Return Nothing
      End If
      Return objList(0)
    End Function

    ''' <summary>
    ''' This method selects a record from the x_NHFCollection table.
    ''' </summary>
    Public Shared Function RetrieveByKey(nhfcollectionid As Int32) As x_NHFCollection
      Return RetrieveByKey(nhfcollectionid, String.Empty)
    End Function

		
    #End Region
		
#End Region

#Region "Private Methods"


    Private Shared Function BuildList(dataReader As IDataReader) As List(Of x_NHFCollection)
      Dim x_nhfcollectionList = New List(Of x_NHFCollection)()

      While dataReader.Read()
        Dim nhfCollection = New x_NHFCollection()
        
        If Not IsDBNull(dataReader.Item("NHFCollectionId")) Then
          nhfCollection.NHFCollectionId = CType(dataReader.Item("NHFCollectionId"), Int32)
        End If

        If Not IsDBNull(dataReader.Item("ClientId")) Then
          nhfCollection.ClientId = CType(dataReader.Item("ClientId"), Int32)
        End If
				
        If Not IsDBNull(dataReader.Item("BatchNumber")) Then
          nhfCollection.BatchNumber = CType(dataReader.Item("BatchNumber"), String)
        End If
				
        If Not IsDBNull(dataReader.Item("SheetDate")) Then
          nhfCollection.SheetDate = CType(dataReader.Item("SheetDate"), DateTime)
        End If
				
        If Not IsDBNull(dataReader.Item("SheetAmount")) Then
          nhfCollection.SheetAmount = CType(dataReader.Item("SheetAmount"), Decimal)
        End If
				
        If Not IsDBNull(dataReader.Item("NoOfMonths")) Then
          nhfCollection.NoOfMonths = CType(dataReader.Item("NoOfMonths"), Int32)
        End If
				
        If Not IsDBNull(dataReader.Item("ValueDate")) Then
          nhfCollection.ValueDate = CType(dataReader.Item("ValueDate"), DateTime)
        End If
				
        If Not IsDBNull(dataReader.Item("Source")) Then
          nhfCollection.Source = CType(dataReader.Item("Source"), Int32)
        End If
				
        If Not IsDBNull(dataReader.Item("CreatedBy")) Then
          nhfCollection.CreatedBy = CType(dataReader.Item("CreatedBy"), Int32)
        End If
				
        If Not IsDBNull(dataReader.Item("CreatedOn")) Then
          nhfCollection.CreatedOn = CType(dataReader.Item("CreatedOn"), DateTime)
        End If
				
        If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
          nhfCollection.LastModifiedBy = CType(dataReader.Item("LastModifiedBy"), Int32)
        End If
				
        If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
          nhfCollection.LastModifiedOn = CType(dataReader.Item("LastModifiedOn"), DateTime)
        End If
				
        If Not IsDBNull(dataReader.Item("PassedBy")) Then
          nhfCollection.PassedBy = CType(dataReader.Item("PassedBy"), Int32)
        End If
				
        If Not IsDBNull(dataReader.Item("NHFCollectionDataFileId")) Then
          nhfCollection.NHFCollectionDataFileId = CType(dataReader.Item("NHFCollectionDataFileId"), Int32)
        End If				

        x_nhfcollectionList.Add(nhfCollection)
      End While
      Return x_nhfcollectionList

    End Function


#End Region

#Region "Public Shared Function to generate generic list of objects"
    ''' <summary>
    ''' 	Generates a generic List of x_NHFCollection objects from the supplied data table.
    '''	If the supplied data table has no rows, then the method returns a null reference.
    ''' </summary>  
    '''   <param name="dt">DataTable to be used to generate the list.</param>		
    '''   <returns>Generic List of x_NHFCollection objects.</returns>		
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_NHFCollection)

      If dt.Rows.Count = 0 Then
        Return Nothing
      End If
		
      Dim x_nhfcollectionList As List(Of x_NHFCollection) = New List(Of x_NHFCollection)()			
      Dim nhfCollection As x_NHFCollection = New x_NHFCollection()	
      Dim propertyInfoArr() As PropertyInfo = nhfCollection.[GetType]().GetProperties()
      Dim prop As PropertyInfo
      For Each dr As DataRow In dt.Rows
        nhfCollection = New x_NHFCollection()
        For Each prop In propertyInfoArr
          If dr(prop.Name) Is (DBNull.Value) Then
            prop.SetValue(nhfCollection, Nothing, Nothing)
          Else
            prop.SetValue(nhfCollection, dr(prop.Name), Nothing)
          End If
        Next
        
        x_nhfcollectionList.Add(nhfCollection)
        
      Next
      
      nhfCollection = Nothing
      propertyInfoArr = Nothing
      Return x_nhfcollectionList
      
		End Function
		
#End Region
    
#Region "Public Shared Function to generate DataTable from list of x_NHFCollection objects"    
    ''' <summary>
    ''' Generates a DataTable from a list of x_NHFCollection objects.
	  '''	If the list of x_NHFCollection objects contains no objects, the method will return a null  reference.
    ''' </summary>
    '''  <param name="x_nhfcollectionList"> Generic list of x_NHFCollection objects to be used to generate the DataTable.</param>
    '''   <returns>DataTable created from the x_NHFCollection objects.</returns>	
    Public shared Function ToDataTable(x_nhfcollectionList As List(Of x_NHFCollection)) As DataTable
      If x_nhfcollectionList.Count = 0 Then
        Return Nothing
      End If

      Dim dt As DataTable 
      Dim dr As DataRow
      Dim propertyInfoArr() As PropertyInfo = x_nhfcollectionList(0).[GetType]().GetProperties()
      Dim i As Integer = 0
      Dim propertyInfo As PropertyInfo
      dt = New DataTable()
      While i < propertyInfoArr.Length
        propertyInfo = propertyInfoArr(i)
				  
          If propertyInfo.PropertyType.IsGenericType Then
            dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
          Else
            dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
          End If		
          i += 1
      End While
				
      i = 0
				
      While i < x_nhfcollectionList.Count
        Dim nhfCollection As x_NHFCollection = x_nhfcollectionList(i)
        dr = dt.NewRow()
        For Each propertyInfo In propertyInfoArr
          If propertyInfo.GetValue(nhfCollection, Nothing) Is Nothing Then
            dr(propertyInfo.Name) = DBNull.Value
          Else
            dr(propertyInfo.Name) = propertyInfo.GetValue(nhfCollection, Nothing)
          End If
        Next
        dt.Rows.Add(dr)
        i += 1
      End While

      dr = Nothing
      propertyInfoArr = Nothing
			
      Return dt

    End Function
				
#End Region
	End Class
End Namespace
