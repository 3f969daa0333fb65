#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data



Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region


Namespace DataAccessLayer

#Region "Ac Ac Data Access Layer"
''' <summary>
''' Maps h_LeaveApplication objects to rows of the h_LeaveApplication table and back, using
''' Enterprise Library Database objects created from a named connection string or from the name in
''' ConfigManager.ConnectionStringName. Every public Insert, Update and Delete overload passes its
''' arguments to one full overload. That overload builds parameterized SQL text, binds the object's
''' nullable properties, and runs the command on its own connection or inside a caller's
''' DbTransaction. Reads go through Retrieve, which appends a raw criteria string to a select, and
''' BuildList, which turns the reader into objects; RetrieveByKey is a key filter on top of
''' Retrieve. ToListOfObjects and ToDataTable convert between the model and a DataTable by
''' reflecting over the model's public properties and matching columns by property name.
''' </summary>
Public Class h_LeaveApplicationDalc
   #Region "Insert Function"
   ''' <summary>
   ''' Delegates to the four-argument Insert with no transaction and the configured connection.
   ''' Nothing is passed in the ByRef identity slot, so the generated LeaveApplicationId is computed
   ''' but not handed back to the caller; the other overloads that pass Nothing there behave the
   ''' same way.
   ''' </summary>
   Public Shared Sub Insert(ByVal h_leaveapplication as h_LeaveApplication)
       Insert(h_leaveapplication, Nothing, String.Empty, Nothing)
   End Sub

   Public Shared Sub Insert(ByVal h_leaveapplication as h_LeaveApplication, ByVal connectionStringName as String)
       Insert(h_leaveapplication, Nothing, connectionStringName, Nothing)
   End Sub

   ''' <summary>
   ''' Use this overload, or another one with a ByRef LeaveApplicationId, when the caller needs the
   ''' identity the database assigned; the variable is overwritten once the insert succeeds.
   ''' </summary>
   Public Shared Sub Insert(ByVal h_leaveapplication as h_LeaveApplication, ByRef LeaveApplicationId as integer)
       Insert(h_leaveapplication, Nothing, String.Empty, LeaveApplicationId)
   End Sub

   ''' <summary>
   ''' Combines a named connection string with returning the new key, without a transaction.
   ''' </summary>
   Public Shared Sub Insert(ByVal h_leaveapplication as h_LeaveApplication, ByVal connectionStringName as String, ByRef LeaveApplicationId as integer)
       Insert(h_leaveapplication, Nothing, connectionStringName, LeaveApplicationId)
   End Sub

   ''' <summary>
   ''' With a transaction, the insert runs on the transaction's connection, and that connection is
   ''' left open so the caller can commit or roll back.
   ''' </summary>
   Public Shared Sub Insert(ByVal h_leaveapplication as h_LeaveApplication, ByVal transaction as DbTransaction, ByRef LeaveApplicationId as integer)
       Insert(h_leaveapplication, transaction, String.Empty, LeaveApplicationId)
   End Sub

   ''' <summary>
   ''' Joins a caller's transaction while naming the connection string; the new key is not returned.
   ''' </summary>
   Public Shared Sub Insert(ByVal h_leaveapplication as h_LeaveApplication, ByVal transaction as DbTransaction, ByVal connectionStringName as String)
       Insert(h_leaveapplication, transaction, connectionStringName, Nothing)
   End Sub

   Public Shared Sub Insert(ByVal h_leaveapplication as h_LeaveApplication, ByVal transaction as DbTransaction)
       Insert(h_leaveapplication, transaction, String.Empty, Nothing)
   End Sub

   Public Shared Sub Insert(ByVal h_leaveapplication as h_LeaveApplication, ByVal transaction as DbTransaction, ByVal connectionStringName as String, ByRef LeaveApplicationId as integer)  
      Dim db as Database
      ' Nothing and an empty name both fall back to the connection string named by
      ' ConfigManager.ConnectionStringName; any other value must match a configured connection
      ' string name for DatabaseFactory to resolve it.
      If (String.IsNullOrEmpty(connectionStringName)) Then
          db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
          db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim command as DbCommand
      Dim builder as New StringBuilder 

        builder.Append("insert into h_LeaveApplication(")

        ' Values are matched to columns by position in the VALUES list, so the placeholders
        ' appended below must keep exactly this column order.
        builder.Append("[LeaveTypeId], [EmployeeId], [ApplicationDate], [FromDate], [ToDate], [TotalDays], [IsApproved], [ApprovedBy], [Cancelled], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]") 

        builder.Append(") values( ") 

        builder.AppendFormat("{0}", db.BuildParameterName("LeaveTypeId")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("EmployeeId")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("ApplicationDate")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("FromDate")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("ToDate")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("TotalDays")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("IsApproved")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("ApprovedBy")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("Cancelled")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("Remarks")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy")) 

        builder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn")) 

        builder.Append(")") 
            ' scope_identity returns the identity generated by this insert in the current scope,
            ' so triggers that insert into other tables do not change the value read back.
            builder.Append(" select scope_identity()") 
      command = db.GetSqlStringCommand(builder.ToString())

        Dim objValue as Object

        ' A property left as Nothing is sent as DBNull and the column is stored as NULL; otherwise
        ' the nullable value is boxed and typed by the DbType given on the next line.
        If h_leaveapplication.LeaveTypeId IsNot Nothing Then objValue = h_leaveapplication.LeaveTypeId Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("LeaveTypeId"), DbType.Int32, objValue)

        If h_leaveapplication.EmployeeId IsNot Nothing Then objValue = h_leaveapplication.EmployeeId Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("EmployeeId"), DbType.Int32, objValue)

        ' Dates also treat DateTime.MinValue as no value and store NULL, so a default-initialized
        ' DateTime never reaches the column; e.g. FromDate = DateTime.MinValue inserts NULL into
        ' FromDate.
        If h_leaveapplication.ApplicationDate IsNot Nothing AndAlso h_leaveapplication.ApplicationDate.Value <> DateTime.MinValue Then objValue = h_leaveapplication.ApplicationDate Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("ApplicationDate"), DbType.DateTime, objValue)

        If h_leaveapplication.FromDate IsNot Nothing AndAlso h_leaveapplication.FromDate.Value <> DateTime.MinValue Then objValue = h_leaveapplication.FromDate Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, objValue)

        If h_leaveapplication.ToDate IsNot Nothing AndAlso h_leaveapplication.ToDate.Value <> DateTime.MinValue Then objValue = h_leaveapplication.ToDate Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, objValue)

        ' Numeric, Boolean and string properties use only the Nothing check, so any value they
        ' hold, including zero, False or an empty string, is stored as given.
        If h_leaveapplication.TotalDays IsNot Nothing Then objValue = h_leaveapplication.TotalDays Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("TotalDays"), DbType.Decimal, objValue)

        If h_leaveapplication.IsApproved IsNot Nothing Then objValue = h_leaveapplication.IsApproved Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("IsApproved"), DbType.Boolean, objValue)

        If h_leaveapplication.ApprovedBy IsNot Nothing Then objValue = h_leaveapplication.ApprovedBy Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("ApprovedBy"), DbType.Int32, objValue)

        If h_leaveapplication.Cancelled IsNot Nothing Then objValue = h_leaveapplication.Cancelled Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("Cancelled"), DbType.Boolean, objValue)

        If h_leaveapplication.Remarks IsNot Nothing Then objValue = h_leaveapplication.Remarks Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, objValue)

        If h_leaveapplication.CreatedBy IsNot Nothing Then objValue = h_leaveapplication.CreatedBy Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

        If h_leaveapplication.CreatedOn IsNot Nothing AndAlso h_leaveapplication.CreatedOn.Value <> DateTime.MinValue Then objValue = h_leaveapplication.CreatedOn Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

        If h_leaveapplication.LastModifiedBy IsNot Nothing Then objValue = h_leaveapplication.LastModifiedBy Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

        If h_leaveapplication.LastModifiedOn IsNot Nothing AndAlso h_leaveapplication.LastModifiedOn.Value <> DateTime.MinValue Then objValue = h_leaveapplication.LastModifiedOn Else objValue = DBNull.Value
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)


      ' Without a transaction, ExecuteScalar uses a connection of its own; with one, the command
      ' joins the caller's transaction and its connection.
      Try
         If transaction Is Nothing Then
            ' ExecuteScalar returns the first column of the first row, here the scope_identity
            ' value, which is converted to Integer when it is assigned to the ByRef argument.
            LeaveApplicationId = db.ExecuteScalar(command) 
            
         Else
            LeaveApplicationId = db.ExecuteScalar(command, transaction) 
         End If
      Catch ex As Exception
         Throw ex
      Finally
         ' Only a connection that this method is responsible for is closed; a supplied transaction
         ' keeps its connection open because the caller still has to commit or roll back.
         If transaction Is Nothing Then
            If (command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
               command.Connection.Close()
            End If
         End If
      End Try

  End Sub
   #End Region
           
   #Region "Update Function(s)"

   ''' <summary>
   ''' Updates the row whose LeaveApplicationId matches the object's key, on the configured
   ''' connection and without a transaction, and returns the affected-row count from the full
   ''' overload.
   ''' </summary>
   Public Shared Function Update(ByVal h_leaveapplication as h_LeaveApplication) as Integer
       Update = Update(h_leaveapplication, Nothing, Nothing, String.Empty)
   End Function

   ''' <summary>
   ''' Joins the caller's transaction; the connection string name still creates the Database object,
   ''' but the command executes on the transaction's connection.
   ''' </summary>
   Public Shared Function Update(ByVal h_leaveapplication as h_LeaveApplication, ByVal transaction as DbTransaction) as Integer 
      Update = Update(h_leaveapplication, Nothing, transaction, String.Empty)
   End Function

   Public Shared Function Update(ByVal h_leaveapplication as h_LeaveApplication, ByVal transaction as DbTransaction, ByVal connectionStringName as String) as Integer
      Update = Update(h_leaveapplication, Nothing, transaction, connectionStringName)
   End Function

   ''' <summary>
   ''' The criteria string replaces the key match and is inserted verbatim after WHERE, so every row
   ''' it matches receives the same values; it must be a valid SQL condition for this table.
   ''' </summary>
   Public Shared Function Update(ByVal h_leaveapplication as h_LeaveApplication, ByVal criteria as String) as Integer
      Update = Update(h_leaveapplication, criteria, Nothing, String.Empty)
   End Function

   Public Shared Function Update(ByVal h_leaveapplication as h_LeaveApplication, ByVal criteria as String, ByVal connectionStringName as String) as Integer
      Update = Update(h_leaveapplication, criteria, Nothing, connectionStringName)
   End Function

   Public Shared Function Update(ByVal h_leaveapplication as h_LeaveApplication, ByVal criteria as String, ByVal transaction as DbTransaction) as Integer
      Update = Update(h_leaveapplication, criteria, transaction, String.Empty)
   End Function

   Public Shared Function Update(ByVal h_leaveapplication as h_LeaveApplication, ByVal criteria as String, ByVal transaction as DbTransaction, ByVal connectionStringName as String) as Integer
      Dim db as Database
      If (String.IsNullOrEmpty(connectionStringName)) Then
          db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
          db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim command as DbCommand
     Dim builder as New StringBuilder

    ' Each block adds a comma only when the builder already holds an assignment, so the list never
    ' starts with a separator, whichever properties are set.
    If h_leaveapplication.LeaveTypeId IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("LeaveTypeId = {0}", db.BuildParameterName("LeaveTypeId"))
    End If

    If h_leaveapplication.EmployeeId IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
    End If

    If h_leaveapplication.ApplicationDate IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("ApplicationDate = {0}", db.BuildParameterName("ApplicationDate"))
    End If

    If h_leaveapplication.FromDate IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
    End If

    If h_leaveapplication.ToDate IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
    End If

    If h_leaveapplication.TotalDays IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("TotalDays = {0}", db.BuildParameterName("TotalDays"))
    End If

    If h_leaveapplication.IsApproved IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("IsApproved = {0}", db.BuildParameterName("IsApproved"))
    End If

    If h_leaveapplication.ApprovedBy IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("ApprovedBy = {0}", db.BuildParameterName("ApprovedBy"))
    End If

    If h_leaveapplication.Cancelled IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("Cancelled = {0}", db.BuildParameterName("Cancelled"))
    End If

    If h_leaveapplication.Remarks IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
    End If

    If h_leaveapplication.CreatedBy IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
    End If

    If h_leaveapplication.CreatedOn IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
    End If

    If h_leaveapplication.LastModifiedBy IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
    End If

    If h_leaveapplication.LastModifiedOn IsNot nothing Then
        If Not String.IsNullOrEmpty(builder.ToString())
            builder.Append(", ")
        End If
        builder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
    End If

      ' With no property set there is nothing to update; returning 0 here also avoids sending an
      ' UPDATE with an empty SET list.
      If builder.Length = 0 Then
          Return 0
      End If

      ' Empty criteria means update by primary key, and the key parameter is bound further down
      ' under the same condition; both checks must stay in step, or the command ends up with a
      ' placeholder that has no value.
      If (String.IsNullOrEmpty(criteria))
         builder.AppendFormat("  where  LeaveApplicationId = {0}", db.BuildParameterName("LeaveApplicationId"))
      Else 
         builder.AppendFormat(" where {0}", criteria)
      End If
      ' The prefix is inserted at position 0 only after the SET list is complete, because the
      ' emptiness check above relies on the builder holding nothing but assignments.
      builder.Insert(0, "update h_LeaveApplication set ")
      command = db.GetSqlStringCommand(builder.ToString())

    	' Parameters are added under the same conditions as their SET entries, so each placeholder
    	' in the text gets exactly one bound value. For integer columns, Integer.MinValue marks a
    	' clear: it is sent as DBNull, so the column becomes NULL rather than holding that number.
    	If h_leaveapplication.LeaveTypeId IsNot nothing Then
    		If h_leaveapplication.LeaveTypeId.Value = Integer.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("LeaveTypeId"), DbType.Int32, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("LeaveTypeId"), DbType.Int32, h_leaveapplication.LeaveTypeId)
     			End If
    		End If

    	If h_leaveapplication.EmployeeId IsNot nothing Then
    		If h_leaveapplication.EmployeeId.Value = Integer.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("EmployeeId"), DbType.Int32, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("EmployeeId"), DbType.Int32, h_leaveapplication.EmployeeId)
     			End If
    		End If

    	If h_leaveapplication.ApplicationDate IsNot nothing Then
    		' A date equal to DateTime.MinValue is written as NULL, which lets a caller clear a
    		' date column by setting it to that value.
    		If h_leaveapplication.ApplicationDate.Value = DateTime.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("ApplicationDate"), DbType.DateTime, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("ApplicationDate"), DbType.DateTime, h_leaveapplication.ApplicationDate)
     			End If
    		End If

    	If h_leaveapplication.FromDate IsNot nothing Then
    		If h_leaveapplication.FromDate.Value = DateTime.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, h_leaveapplication.FromDate)
     			End If
    		End If

    	If h_leaveapplication.ToDate IsNot nothing Then
    		If h_leaveapplication.ToDate.Value = DateTime.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, h_leaveapplication.ToDate)
     			End If
    		End If

    	If h_leaveapplication.TotalDays IsNot nothing Then
    		' Decimal.MinValue plays the same role for TotalDays and sets the column to NULL.
    		If h_leaveapplication.TotalDays.Value = Decimal.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("TotalDays"), DbType.Decimal, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("TotalDays"), DbType.Decimal, h_leaveapplication.TotalDays)
     			End If
    		End If

    	' Boolean columns have no marker value, so a set IsApproved is written as given; Nothing
    	' leaves the column unchanged because it never entered the SET list.
    	If h_leaveapplication.IsApproved IsNot nothing Then
        	db.AddInParameter(command, db.BuildParameterName("IsApproved"), DbType.Boolean, h_leaveapplication.IsApproved)
    		End If

    	If h_leaveapplication.ApprovedBy IsNot nothing Then
    		If h_leaveapplication.ApprovedBy.Value = Integer.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("ApprovedBy"), DbType.Int32, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("ApprovedBy"), DbType.Int32, h_leaveapplication.ApprovedBy)
     			End If
    		End If

    	If h_leaveapplication.Cancelled IsNot nothing Then
        	db.AddInParameter(command, db.BuildParameterName("Cancelled"), DbType.Boolean, h_leaveapplication.Cancelled)
    		End If

    	' Remarks is written as given whenever it is not Nothing, so an empty string is stored as
    	' an empty string rather than NULL.
    	If h_leaveapplication.Remarks IsNot nothing Then
        	db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, h_leaveapplication.Remarks)
    		End If

    	If h_leaveapplication.CreatedBy IsNot nothing Then
    		If h_leaveapplication.CreatedBy.Value = Integer.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, h_leaveapplication.CreatedBy)
     			End If
    		End If

    	If h_leaveapplication.CreatedOn IsNot nothing Then
    		If h_leaveapplication.CreatedOn.Value = DateTime.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_leaveapplication.CreatedOn)
     			End If
    		End If

    	If h_leaveapplication.LastModifiedBy IsNot nothing Then
    		If h_leaveapplication.LastModifiedBy.Value = Integer.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_leaveapplication.LastModifiedBy)
     			End If
    		End If

    	If h_leaveapplication.LastModifiedOn IsNot nothing Then
    		If h_leaveapplication.LastModifiedOn.Value = DateTime.MinValue Then
    			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
    		Else
        	db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_leaveapplication.LastModifiedOn)
     			End If
    		End If


      ' The key comes from the object's LeaveApplicationId only when no criteria were given,
      ' matching the WHERE text chosen above.
      If (String.IsNullOrEmpty(criteria))
         db.AddInParameter(command, db.BuildParameterName("LeaveApplicationId"), DbType.Int32, h_leaveapplication.LeaveApplicationId)
      End If

      Try
         If transaction Is Nothing Then
            ' ExecuteNonQuery returns the number of rows the UPDATE affected, which is 0 when no
            ' row matches the key or criteria.
            return db.ExecuteNonQuery(command)
         Else
            return db.ExecuteNonQuery(command, transaction)
         End If
      Catch ex As Exception
         Throw ex
      Finally
         ' As in Insert, the connection is closed only when this call did not join a caller's
         ' transaction.
         If transaction Is Nothing Then
            If (command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
           command.Connection.Close
            End If
         End If
      End Try
	End Function
   #End Region


   #Region "Delete Function(s)"

   ''' <summary>
   ''' Deletes the row matching the object's LeaveApplicationId; the object must not be Nothing,
   ''' because its key is read whenever no criteria are given.
   ''' </summary>
   Public Shared Function Delete(ByVal h_leaveapplication as h_LeaveApplication) as Integer
       Delete = Delete(h_leaveapplication, Nothing, Nothing, string.empty )
   End Function

   Public Shared Function Delete(ByVal h_leaveapplication as h_LeaveApplication, ByVal transaction as DbTransaction) as Integer
      Delete = Delete(h_leaveapplication, Nothing, transaction, string.empty )
   End Function

   Public Shared Function Delete(ByVal h_leaveapplication as h_LeaveApplication, ByVal transaction as DbTransaction, ByVal connectionStringName as String) as Integer
      Delete = Delete(h_leaveapplication, Nothing, transaction, connectionStringName )
   End Function

   ''' <summary>
   ''' Criteria-only overloads pass Nothing for the object, and the full Delete never reads the
   ''' object when criteria are non-empty. The string follows WHERE verbatim, so it alone decides
   ''' how many rows are removed.
   ''' </summary>
   Public Shared Function Delete(ByVal criteria as String) as Integer
      Delete = Delete(Nothing, criteria, Nothing, string.empty )
   End Function
   Public Shared Function Delete(ByVal criteria as String, ByVal connectionStringName as String) as Integer
      Delete = Delete(Nothing, criteria, Nothing, connectionStringName )
   End Function

   Public Shared Function Delete(ByVal criteria as String, ByVal transaction as DbTransaction) as Integer
      Delete = Delete(Nothing, criteria, transaction, string.empty )
   End Function


   Public Shared Function Delete(ByVal h_leaveapplication as h_LeaveApplication, ByVal criteria as String, ByVal transaction as DbTransaction, ByVal connectionStringName as String) as Integer
      Dim db as Database
      If (String.IsNullOrEmpty(connectionStringName)) Then
          db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
          db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim command as DbCommand
      Dim builder as New StringBuilder

      builder.AppendFormat("delete from h_LeaveApplication")

      If (String.IsNullOrEmpty(criteria))
         builder.AppendFormat(" where LeaveApplicationId =  {0}", db.BuildParameterName("LeaveApplicationId"))
      Else 
         builder.AppendFormat(" where {0}", criteria )
      End If
      command = db.GetSqlStringCommand(builder.ToString())

      ' Mirrors the WHERE choice above: the key parameter is bound only when its placeholder was
      ' written.
      If (String.IsNullOrEmpty(criteria))
         db.AddInParameter(command, db.BuildParameterName("LeaveApplicationId"), DbType.Int32, h_leaveapplication.LeaveApplicationId)
         End If


      Try
         If transaction Is Nothing Then
            Return db.ExecuteNonQuery(command) 
            
         Else
            Return db.ExecuteNonQuery(command, transaction) 
         End If
      Catch ex As Exception
         Throw ex
      Finally
         If transaction Is Nothing Then
            If (command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
               command.Connection.Close()
            End If
         End If
      End Try
   End Function

   #End Region

   #Region "Select Data Access Functions"

   ''' <summary>
   ''' Returns every row matching criteria as a list, or every row when criteria is Nothing or
   ''' empty; no match gives an empty list, not Nothing. The criteria text is joined after WHERE
   ''' unchanged, so it must be a valid SQL condition over this table's columns.
   ''' </summary>
   Public Shared Function Retrieve(ByVal criteria as String, ByVal connectionStringName as String) as List(Of h_LeaveApplication)
    Dim strSQL as String = "select * from h_LeaveApplication"

      If (Not String.IsNullOrEmpty(criteria)) Then
        strSQL = strSQL + " where " + criteria
      End If
      Dim db as Database
      If (String.IsNullOrEmpty(connectionStringName)) Then
          db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
          db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

        Dim dataReader as DbDataReader = nothing

        Try
          ' BuildList reads every row before it returns, so the list is complete by the time the
          ' Finally block closes the reader.
          dataReader = db.ExecuteReader(CommandType.Text, strSQL)

            return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the reader whether BuildList succeeded or threw.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try
   End Function
   ''' <summary>
   ''' Returns all rows, using the configured connection.
   ''' </summary>
   Public Shared Function Retrieve() as List(Of h_LeaveApplication)
       Retrieve = Retrieve(string.Empty, string.Empty)
   End Function

   ''' <summary>
   ''' Filters with the criteria string, using the configured connection.
   ''' </summary>
   Public Shared Function Retrieve(ByVal criteria as String) as List(Of h_LeaveApplication)
       Retrieve = Retrieve(criteria, string.Empty)
   End Function

   ''' <summary>
   ''' Reuses Retrieve with a key filter formatted from the integer, e.g. 42 becomes
   ''' "LeaveApplicationId = 42"; returns the first matching object, or Nothing when no row has that
   ''' key.
   ''' </summary>
   Public Shared Function RetrieveByKey(ByVal leaveapplicationid as integer, ByVal connectionStringName as String) as h_LeaveApplication

      Dim h_leaveapplications as List(Of h_LeaveApplication) = Retrieve(String.Format("LeaveApplicationId = {0}", leaveapplicationid), connectionStringName)

        ' A count of 0 is the not-found case; if more rows matched, only the first in reader order
        ' is returned.
        If h_leaveapplications.Count() = 0 Then
            Return Nothing
        Else
            Return h_leaveapplications(0)
        End If
   End Function
   Public Shared Function RetrieveByKey(ByVal leaveapplicationid as Integer) as h_LeaveApplication
       RetrieveByKey = RetrieveByKey(leaveapplicationid, string.Empty )
   End Function


   ''' <summary>
   ''' Creates one h_LeaveApplication per row and reads each column by name, so the reader must
   ''' expose all fifteen columns below, or the name indexer throws; the select * in Retrieve
   ''' supplies them. A column holding DBNull is skipped, so that property keeps whatever a new
   ''' h_LeaveApplication holds.
   ''' </summary>
   Private Shared Function BuildList(ByVal dataReader as DbDataReader) as List(Of h_LeaveApplication)
        Dim h_leaveapplicationList as New List(Of h_LeaveApplication)
        Dim leaveApplication as h_LeaveApplication

        While dataReader.Read()      
            leaveApplication = New h_LeaveApplication()
            
            If Not IsDBNull(dataReader("LeaveApplicationId")) Then leaveApplication.LeaveApplicationId = CType(dataReader("LeaveApplicationId"), Integer) 
            If Not IsDBNull(dataReader("LeaveTypeId")) Then leaveApplication.LeaveTypeId = CType(dataReader("LeaveTypeId"), Integer) 
            If Not IsDBNull(dataReader("EmployeeId")) Then leaveApplication.EmployeeId = CType(dataReader("EmployeeId"), Integer) 
            If Not IsDBNull(dataReader("ApplicationDate")) Then leaveApplication.ApplicationDate = CType(dataReader("ApplicationDate"), DateTime) 
            If Not IsDBNull(dataReader("FromDate")) Then leaveApplication.FromDate = CType(dataReader("FromDate"), DateTime) 
            If Not IsDBNull(dataReader("ToDate")) Then leaveApplication.ToDate = CType(dataReader("ToDate"), DateTime) 
            If Not IsDBNull(dataReader("TotalDays")) Then leaveApplication.TotalDays = CType(dataReader("TotalDays"), Decimal) 
            If Not IsDBNull(dataReader("IsApproved")) Then leaveApplication.IsApproved = CType(dataReader("IsApproved"), Boolean) 
            If Not IsDBNull(dataReader("ApprovedBy")) Then leaveApplication.ApprovedBy = CType(dataReader("ApprovedBy"), Integer) 
            If Not IsDBNull(dataReader("Cancelled")) Then leaveApplication.Cancelled = CType(dataReader("Cancelled"), Boolean) 
            If Not IsDBNull(dataReader("Remarks")) Then leaveApplication.Remarks = CType(dataReader("Remarks"), String) 
            If Not IsDBNull(dataReader("CreatedBy")) Then leaveApplication.CreatedBy = CType(dataReader("CreatedBy"), Integer) 
            If Not IsDBNull(dataReader("CreatedOn")) Then leaveApplication.CreatedOn = CType(dataReader("CreatedOn"), DateTime) 
            If Not IsDBNull(dataReader("LastModifiedBy")) Then leaveApplication.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer) 
            If Not IsDBNull(dataReader("LastModifiedOn")) Then leaveApplication.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime) 

            h_leaveapplicationList.Add(leaveApplication)
        End While
        
        Return h_leaveapplicationList
  End Function
    ''' <summary>
    ''' Converts a DataTable to model objects by reflection, setting every public property of each
    ''' new h_LeaveApplication from the column with the same name. The table therefore needs a
    ''' column for each property, or indexing the row throws.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_LeaveApplication)
        ' An empty table returns Nothing, not an empty list, so callers must check for Nothing
        ' before using the result.
        If dt.Rows.Count = 0 Then Return Nothing
        Dim collectionToReturn As List(Of h_LeaveApplication) = New List(Of h_LeaveApplication)()
        Dim leaveApplication As h_LeaveApplication
        leaveApplication = New h_LeaveApplication()
        ' Property metadata is read once from a throwaway instance and reused for every row.
        Dim propertiesInfo() As PropertyInfo = leaveApplication.[GetType]().GetProperties()

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = dt.Rows(i)
            leaveApplication = New h_LeaveApplication()

            For Each propInfo As PropertyInfo In propertiesInfo
                ' A DBNull cell sets the property to Nothing, which for a value-type property
                ' leaves the type's default value.
                If row(propInfo.Name) Is DBNull.Value Then
                    propInfo.SetValue(leaveApplication, Nothing, Nothing)
                Else
                    ' SetValue receives the raw column value, so its type must be assignable to
                    ' the property; e.g. an Int32 column fits an Integer? property.
                    propInfo.SetValue(leaveApplication, row(propInfo.Name), Nothing)
                End If
            Next

            collectionToReturn.Add(leaveApplication)
        Next

        leaveApplication = Nothing
        propertiesInfo = Nothing

        Return collectionToReturn
    End Function
    ''' <summary>
    ''' Builds a DataTable whose columns mirror the public properties of the first element's runtime
    ''' type, then adds one row per list element. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal h_leaveapplicationList As List(Of h_LeaveApplication)) As DataTable
        If h_leaveapplicationList.Count = 0 Then Return Nothing
        Dim propertiesInfo() As PropertyInfo = h_leaveapplicationList(0).GetType().GetProperties()
        Dim tableToReturn As DataTable = New DataTable()

        For Each propInfo As PropertyInfo In propertiesInfo
            ' DataColumn does not accept a Nullable type, so for a generic property the type
            ' argument is taken from the type's name. For example,
            ' "System.Nullable`1[System.Int32]" is cut at "[" to "[System.Int32]", its brackets
            ' are stripped to give "System.Int32", and Type.GetType resolves that
            ' case-insensitively without throwing on failure.
            If propInfo.PropertyType.IsGenericType Then
                tableToReturn.Columns.Add(New DataColumn(propInfo.Name, Type.GetType(propInfo.PropertyType.ToString().Substring(propInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                tableToReturn.Columns.Add(New DataColumn(propInfo.Name, propInfo.PropertyType))
            End If
        Next

        Dim leaveApplication As h_LeaveApplication
        Dim newRow As DataRow
        For i As Integer = 0 To h_leaveapplicationList.Count - 1
            leaveApplication = h_leaveapplicationList(i)
            newRow = tableToReturn.NewRow()

            For Each propInfo As PropertyInfo In propertiesInfo
                ' A Nothing value, including an unset nullable property, is stored as DBNull, so
                ' the cell reads as null in the DataTable.
                If propInfo.GetValue(leaveApplication, Nothing) Is Nothing Then
                    newRow(propInfo.Name) = DBNull.Value
                Else
                    newRow(propInfo.Name) = propInfo.GetValue(leaveApplication, Nothing)
                End If
            Next

            tableToReturn.Rows.Add(newRow)
        Next

        newRow = Nothing
        propertiesInfo = Nothing

        Return tableToReturn
    End Function

   #End Region 

End Class
#End Region

End Namespace
