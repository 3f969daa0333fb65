Imports System.Reflection

Namespace DataAccessLayer

    Public Class t_CourseApplicationDalc
    
#Region "Insert"
        ''' <summary>
        ''' Insert method 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object</param>
        Public Overloads Shared Sub Insert(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication)
            Dim i As Integer = 0
            Insert(t_courseapplication, Nothing, String.Empty, i)
        End Sub

        ''' <summary>
        ''' Insert method 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object</param>
        ''' <param name="connectionStringName">Connection string name which should be used to save this object. </param>
        Public Overloads Shared Sub Insert(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, connectionStringName As String)
            Dim i As Integer = 0
            Insert(t_courseapplication, Nothing, connectionStringName, i)
        End Sub

        ''' <summary>
        ''' Insert method 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object</param>
        ''' <param name="CourseApplicationId">Newly generated CourseApplicationId would be returned in this variable. </param>
        Public Overloads Shared Sub Insert(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, ByRef CourseApplicationId As Integer)
            Insert(t_courseapplication, Nothing, String.Empty, CourseApplicationId)
        End Sub

        ''' <summary>
        ''' Insert method 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object</param>
        ''' <param name="connectionStringName">Connection string name which should be used to save this object. </param>
        ''' <param name="CourseApplicationId">Newly generated CourseApplicationId would be returned in this variable. </param>
        Public Overloads Shared Sub Insert(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, connectionStringName As String, ByRef CourseApplicationId As Integer)
            Insert(t_courseapplication, Nothing, connectionStringName, CourseApplicationId)
        End Sub

        ''' <summary>
        ''' Insert method 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object</param>
        ''' <param name="transaction">DbTransaction object which can be used to complete this operation as part of it. </param>
        ''' <param name="CourseApplicationId">Newly generated CourseApplicationId would be returned in this variable. </param>
        Public Overloads Shared Sub Insert(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, transaction As System.Data.Common.DbTransaction, ByRef CourseApplicationId As Integer)
            Insert(t_courseapplication, transaction, String.Empty, CourseApplicationId)
        End Sub

        ''' <summary>
        ''' Insert method 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object</param>
        ''' <param name="transaction">DbTransaction object which can be used to complete this operation as part of it. </param>
        ''' <param name="connectionStringName">Connection string name which should be used to save this object. </param>
        Public Overloads Shared Sub Insert(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, transaction As System.Data.Common.DbTransaction, connectionStringName As String)
            Dim i As Integer = 0
            Insert(t_courseapplication, transaction, connectionStringName, i)
        End Sub

        ''' <summary>
        ''' Insert method 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object</param>
        ''' <param name="transaction">DbTransaction object which can be used to complete this operation as part of it. </param>
        Public Overloads Shared Sub Insert(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, transaction As System.Data.Common.DbTransaction)
            Dim i As Integer = 0
            Insert(t_courseapplication, transaction, String.Empty, i)
        End Sub

        ''' <summary>
        ''' Insert method 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object</param>
        ''' <param name="transaction">DbTransaction object which can be used to complete this operation as part of it. </param>
        ''' <param name="connectionStringName">Connection string name which should be used to save this object. </param>
        ''' <param name="CourseApplicationId">Newly generated CourseApplicationId would be returned in this variable. </param>
        Public Overloads Shared Sub Insert(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef CourseApplicationId As Integer)
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As System.Data.Common.DbCommand
            Dim sb As New System.Text.StringBuilder
            sb.Append("insert into t_CourseApplication(")
            sb.Append("[EmployeeId], [CourseId], [ApplicationDate], [Reason], [IsApproved], [Remarks], [IsConsidered], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sb.Append(") values( ")
            sb.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
            sb.AppendFormat(",{0}", db.BuildParameterName("CourseId"))
            sb.AppendFormat(",{0}", db.BuildParameterName("ApplicationDate"))
            sb.AppendFormat(",{0}", db.BuildParameterName("Reason"))
            sb.AppendFormat(",{0}", db.BuildParameterName("IsApproved"))
            sb.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            sb.AppendFormat(",{0}", db.BuildParameterName("IsConsidered"))
            sb.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sb.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sb.Append(")")
            sb.Append(" select scope_identity()")
            sqlCommand = db.GetSqlStringCommand(sb.ToString())
            Dim param As Object
            If t_courseapplication.EmployeeId.HasValue Then
                param = t_courseapplication.EmployeeId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, param)
            If t_courseapplication.CourseId.HasValue Then
                param = t_courseapplication.CourseId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CourseId"), DbType.Int32, param)
            If t_courseapplication.ApplicationDate.HasValue AndAlso t_courseapplication.ApplicationDate.Value <> DateTime.MinValue Then
                param = t_courseapplication.ApplicationDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, param)
            If t_courseapplication.Reason IsNot Nothing Then
                param = t_courseapplication.Reason
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("Reason"), DbType.String, param)
            If t_courseapplication.IsApproved.HasValue Then
                param = t_courseapplication.IsApproved
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("IsApproved"), DbType.Boolean, param)
            If t_courseapplication.Remarks IsNot Nothing Then
                param = t_courseapplication.Remarks
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, param)
            If t_courseapplication.IsConsidered.HasValue Then
                param = t_courseapplication.IsConsidered
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("IsConsidered"), DbType.Boolean, param)
            If t_courseapplication.CreatedBy.HasValue Then
                param = t_courseapplication.CreatedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)
            If t_courseapplication.CreatedOn.HasValue AndAlso t_courseapplication.CreatedOn.Value <> DateTime.MinValue Then
                param = t_courseapplication.CreatedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)
            If t_courseapplication.LastModifiedBy.HasValue Then
                param = t_courseapplication.LastModifiedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)
            If t_courseapplication.LastModifiedOn.HasValue AndAlso t_courseapplication.LastModifiedOn.Value <> DateTime.MinValue Then
                param = t_courseapplication.LastModifiedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)
        
            Try
                If transaction Is Nothing Then
                    CourseApplicationId = CInt(db.ExecuteScalar(sqlCommand))
                Else
                    CourseApplicationId = CInt(db.ExecuteScalar(sqlCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
        End Sub
#End Region

#Region "Update"
        ''' <summary>
        ''' This method updates the record in [t_CourseApplication] table matching with primary key
        ''' </summary>
        ''' <remarks>
        ''' All the fields of this table except primary key would be updated
        ''' </remarks>
        ''' <param name="t_courseapplication">t_CourseApplication object for the record need to be updated in the table</param>
        Public Overloads Shared Function Update(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication) As Integer
            Return Update(t_courseapplication, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates the record in [t_CourseApplication] table matching with primary key
        ''' </summary>
        ''' <remarks>
        ''' All the fields of this table except primary key would be updated
        ''' </remarks>
        ''' <param name="t_courseapplication">t_CourseApplication object for the record need to be updated in the table</param>
        ''' <param name="transaction">An active DbTransaction object to be used to to complete this operation</param>
        Public Overloads Shared Function Update(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(t_courseapplication, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates the record in [t_CourseApplication] table matching with primary key
        ''' </summary>
        ''' <remarks>
        ''' All the fields of this table except primary key would be updated
        ''' </remarks>
        ''' <param name="t_courseapplication">t_CourseApplication object for the record need to be updated in the table</param>
        ''' <param name="transaction">An active DbTransaction object to be used to to complete this operation</param>
        ''' <param name="connectionStringName">Connection string name which should be used to update this object. </param>
        Public Overloads Shared Function Update(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
            Return Update(t_courseapplication, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates the record in [t_CourseApplication] table based on the update criteria.
        ''' </summary>
        ''' <remarks>
        ''' All the fields of this table except primary key would be updated
        ''' </remarks>
        ''' <param name="t_courseapplication">Object of type t_CourseApplication which has the values need to be updated in the table with matching criteria </param>
        ''' <param name="criteria">Update criteria</param>
        ''' <returns>Integer, indicating the number of rows updated</returns>
        Public Overloads Shared Function Update(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, criteria As String) As Integer
            Return Update(t_courseapplication, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates the record in [t_CourseApplication] table based on the update criteria.
        ''' </summary>
        ''' <remarks>
        ''' All the fields of this table except primary key would be updated
        ''' </remarks>
        ''' <param name="t_courseapplication">Object of type t_CourseApplication which has the values need to be updated in the table with matching criteria </param>
        ''' <param name="criteria">Update criteria</param>
        ''' <param name="connectionStringName">Connection string name which should be used to update this object. </param>
        ''' <returns>Integer, indicating the number of rows updated</returns>
        Public Overloads Shared Function Update(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, criteria As String, connectionStringName As String) As Integer
            Return Update(t_courseapplication, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates the record in [t_CourseApplication] table based on the update criteria.
        ''' </summary>
        ''' <remarks>
        ''' All the fields of this table except primary key would be updated
        ''' </remarks>
        ''' <param name="t_courseapplication">Object of type t_CourseApplication which has the values need to be updated in the table with matching criteria </param>
        ''' <param name="criteria">Update criteria</param>
        ''' <param name="transaction">An active DbTransaction object to be used to to complete this operation</param>
        ''' <returns>Integer, indicating the number of rows updated</returns>
        Public Overloads Shared Function Update(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(t_courseapplication, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates the record in [t_CourseApplication] table based on the update criteria.
        ''' </summary>
        ''' <remarks>
        ''' All the fields of this table except primary key would be updated
        ''' </remarks>
        ''' <param name="t_courseapplication">Object of type t_CourseApplication which has the values need to be updated in the table with matching criteria </param>
        ''' <param name="criteria">Update criteria</param>
        ''' <param name="transaction">An active DbTransaction object to be used to to complete this operation</param>
        ''' <param name="connectionStringName">Connection string name which should be used to update this object. </param>
        ''' <returns>Integer, indicating the number of rows updated</returns>
        Public Overloads Shared Function Update(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If
        
            Dim sqlCommand As System.Data.Common.DbCommand
            Dim sb As New System.Text.StringBuilder
            If t_courseapplication.EmployeeId.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If
            If t_courseapplication.CourseId.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("CourseId = {0}", db.BuildParameterName("CourseId"))
            End If
            If t_courseapplication.ApplicationDate.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("ApplicationDate = {0}", db.BuildParameterName("ApplicationDate"))
            End If
            If t_courseapplication.Reason IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("Reason = {0}", db.BuildParameterName("Reason"))
            End If
            If t_courseapplication.IsApproved.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("IsApproved = {0}", db.BuildParameterName("IsApproved"))
            End If
            If t_courseapplication.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If t_courseapplication.IsConsidered.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("IsConsidered = {0}", db.BuildParameterName("IsConsidered"))
            End If
            If t_courseapplication.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If t_courseapplication.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If t_courseapplication.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If t_courseapplication.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sb.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat("  where  CourseApplicationId = {0}", db.BuildParameterName("CourseApplicationId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If
            sb.Insert(0, "update t_CourseApplication set ")
            sqlCommand = db.GetSqlStringCommand(sb.ToString())
            If t_courseapplication.EmployeeId.HasValue Then
                If t_courseapplication.EmployeeId.Value = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, t_courseapplication.EmployeeId.Value)
                End If
            End If
            If t_courseapplication.CourseId.HasValue Then
                If t_courseapplication.CourseId.Value = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CourseId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CourseId"), DbType.Int32, t_courseapplication.CourseId.Value)
                End If
            End If
            If t_courseapplication.ApplicationDate.HasValue Then
                If t_courseapplication.ApplicationDate.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, t_courseapplication.ApplicationDate.Value)
                End If
            End If
            If t_courseapplication.Reason IsNot Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Reason"), DbType.String, t_courseapplication.Reason)
            End If
            If t_courseapplication.IsApproved.HasValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("IsApproved"), DbType.Boolean, t_courseapplication.IsApproved)
            End If
            If t_courseapplication.Remarks IsNot Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, t_courseapplication.Remarks)
            End If
            If t_courseapplication.IsConsidered.HasValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("IsConsidered"), DbType.Boolean, t_courseapplication.IsConsidered)
            End If
            If t_courseapplication.CreatedBy.HasValue Then
                If t_courseapplication.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_courseapplication.CreatedBy.Value)
                End If
            End If
            If t_courseapplication.CreatedOn.HasValue Then
                If t_courseapplication.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_courseapplication.CreatedOn.Value)
                End If
            End If
            If t_courseapplication.LastModifiedBy.HasValue Then
                If t_courseapplication.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_courseapplication.LastModifiedBy.Value)
                End If
            End If
            If t_courseapplication.LastModifiedOn.HasValue Then
                If t_courseapplication.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_courseapplication.LastModifiedOn.Value)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CourseApplicationId"), DbType.Int32, t_courseapplication.CourseApplicationId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
        End Function
#End Region

#Region "Delete"
        ''' <summary>
        ''' This method deletes a record from [t_CourseApplication] table matching with primary key 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object for the record need to be deleted in the table</param>
        Public Overloads Shared Function Delete(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication) As Integer
            Return Delete(t_courseapplication, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from [t_CourseApplication] table matching with primary key 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object for the record need to be deleted in the table</param>
        ''' <param name="transaction">An active DbTransaction object to be used to to complete this operation</param>
        Public Overloads Shared Function Delete(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(t_courseapplication, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from [t_CourseApplication] table matching with primary key 
        ''' </summary>
        ''' <param name="t_courseapplication">t_CourseApplication object for the record need to be deleted in the table</param>
        ''' <param name="transaction">An active DbTransaction object to be used to to complete this operation</param>
        ''' <param name="connectionStringName">Connection string name which should be used to delete this object. </param>
        Public Overloads Shared Function Delete(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
            Return Delete(t_courseapplication, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes record from t_CourseApplication table based on the delete criteria. 
        ''' </summary>
        ''' <param name="criteria">Delete criteria</param>
        ''' <returns>Integer, which indicates the number of rows deleted by this method. </returns>
        Public Overloads Shared Function Delete(criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes record from t_CourseApplication table based on the delete criteria. 
        ''' </summary>
        ''' <param name="criteria">Delete criteria</param>
        ''' <param name="connectionStringName">Connection string name which should be used to delete this object. </param>
        ''' <returns>Integer, which indicates the number of rows deleted by this method. </returns>
        Public Overloads Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes record from t_CourseApplication table based on the delete criteria. 
        ''' </summary>
        ''' <param name="criteria">Delete criteria</param>
        ''' <param name="transaction">An active DbTransaction object to be used to to complete this operation</param>
        ''' <returns>Integer, which indicates the number of rows deleted by this method. </returns>
        Public Overloads Shared Function Delete(criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes record from t_CourseApplication table based on the delete criteria. 
        ''' </summary>
        ''' <param name="t_courseapplication">A valid instance of t_CourseApplication for the record need to be deleted in the table</param>
        ''' <param name="criteria">Delete criteria</param>
        ''' <param name="transaction">An active DbTransaction object to be used to to complete this operation</param>
        ''' <param name="connectionStringName">Connection string name which should be used to delete this object. </param>
        ''' <returns>Integer, which indicates the number of rows deleted by this method. </returns>
        Public Overloads Shared Function Delete(t_courseapplication As Pelravia.Bank.Model.t_CourseApplication, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As System.Data.Common.DbCommand
            Dim sb As New System.Text.StringBuilder
            sb.AppendFormat("delete from t_CourseApplication")
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat(" where CourseApplicationId =  {0}", db.BuildParameterName("CourseApplicationId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand = db.GetSqlStringCommand(sb.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CourseApplicationId"), DbType.Int32, t_courseapplication.CourseApplicationId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
        End Function
#End Region

#Region "Retrieve"
        ''' <summary>
        ''' Retrieves data from table t_CourseApplication and returns a generic List of t_CourseApplication. 
        ''' </summary>
        ''' <param name="criteria">Criteria to be used to fetch the data</param>
        ''' <param name="connectionStringName">Connection string name which should be used to retrieve data from t_CourseApplication. </param>
        ''' <returns>List(of t_CourseApplication)</returns>
        Public Overloads Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.Bank.Model.t_CourseApplication)
            Dim commandText As String = "select * from t_CourseApplication"
            If Not String.IsNullOrEmpty(criteria) Then
                commandText += " where " + criteria
            End If
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, commandText)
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
        ''' Retrieves data from table t_CourseApplication and returns a generic List of t_CourseApplication. 
        ''' </summary>
        ''' <returns>List(of t_CourseApplication)</returns>
        Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.t_CourseApplication)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves data from table t_CourseApplication and returns a generic List of t_CourseApplication. 
        ''' </summary>
        ''' <param name="criteria">criteria to be used to fetch the data</param>
        ''' <returns>List(of t_CourseApplication)</returns>
        Public Overloads Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.t_CourseApplication)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a record from table 't_CourseApplication' matching with key and return an instance of t_CourseApplication.
        ''' </summary>
        ''' <param name="courseapplicationid">Integer parameter <c>CourseApplicationId</c>. </param>
        ''' <param name="connectionStringName">Connection string name which should be used to retrieve data from t_CourseApplication. </param>
        ''' <returns>t_CourseApplication, An instance of t_CourseApplication which has the values fetched from database for the input parameter <c>courseapplicationid</c> </returns>
        Public Overloads Shared Function RetrieveByKey(courseapplicationid As Integer, connectionStringName As String) As Pelravia.Bank.Model.t_CourseApplication
            Dim list As List(Of Pelravia.Bank.Model.t_CourseApplication) = Retrieve(String.Format("CourseApplicationId = {0}", courseapplicationid), connectionStringName)
            If list.Count = 0 Then
                Return Nothing
            End If
            Return list(0)
        End Function

        ''' <summary>
        ''' Retrieves a record from table 't_CourseApplication' matching with key and return an instance of t_CourseApplication.
        ''' </summary>
        ''' <param name="courseapplicationid">Integer parameter <c>CourseApplicationId</c>. </param>
        ''' <returns>t_CourseApplication, An instance of t_CourseApplication which has the values fetched from database for the input parameter <c>courseapplicationid</c> </returns>
        Public Overloads Shared Function RetrieveByKey(courseapplicationid As Integer) As Pelravia.Bank.Model.t_CourseApplication
            Return RetrieveByKey(courseapplicationid, String.Empty)
        End Function

        ''' <summary>
        ''' This method is used to populate data retrieved from database in to a generic List of t_CourseApplication. 
        ''' </summary>
        ''' <param name="dataReader">IDataReader instance, which has the data retrieved from database</param>
        ''' <returns>
        ''' List(of t_CourseApplication)
        ''' </returns>
        Private Shared Function BuildList(dataReader As System.Data.IDataReader) As List(Of Pelravia.Bank.Model.t_CourseApplication)
            Dim myList As New List(Of Pelravia.Bank.Model.t_CourseApplication)
            Dim t_courseapplication As Pelravia.Bank.Model.t_CourseApplication

            While dataReader.Read()
                t_courseapplication = New Pelravia.Bank.Model.t_CourseApplication

                If Not IsDBNull(dataReader.Item("CourseApplicationId")) Then
                    t_courseapplication.CourseApplicationId = Convert.ToInt32(dataReader.Item("CourseApplicationId"))
                End If
                If Not IsDBNull(dataReader.Item("EmployeeId")) Then
                    t_courseapplication.EmployeeId = Convert.ToInt32(dataReader.Item("EmployeeId"))
                End If
                If Not IsDBNull(dataReader.Item("CourseId")) Then
                    t_courseapplication.CourseId = Convert.ToInt32(dataReader.Item("CourseId"))
                End If
                If Not IsDBNull(dataReader.Item("ApplicationDate")) Then
                    t_courseapplication.ApplicationDate = Convert.ToDateTime(dataReader.Item("ApplicationDate"))
                End If
                If Not IsDBNull(dataReader.Item("Reason")) Then
                    t_courseapplication.Reason = Convert.ToString(dataReader.Item("Reason"))
                End If
                If Not IsDBNull(dataReader.Item("IsApproved")) Then
                    t_courseapplication.IsApproved = Convert.ToBoolean(dataReader.Item("IsApproved"))
                End If
                If Not IsDBNull(dataReader.Item("Remarks")) Then
                    t_courseapplication.Remarks = Convert.ToString(dataReader.Item("Remarks"))
                End If
                If Not IsDBNull(dataReader.Item("IsConsidered")) Then
                    t_courseapplication.IsConsidered = Convert.ToBoolean(dataReader.Item("IsConsidered"))
                End If
                If Not IsDBNull(dataReader.Item("CreatedBy")) Then
                    t_courseapplication.CreatedBy = Convert.ToInt32(dataReader.Item("CreatedBy"))
                End If
                If Not IsDBNull(dataReader.Item("CreatedOn")) Then
                    t_courseapplication.CreatedOn = Convert.ToDateTime(dataReader.Item("CreatedOn"))
                End If
                If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
                    t_courseapplication.LastModifiedBy = Convert.ToInt32(dataReader.Item("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
                    t_courseapplication.LastModifiedOn = Convert.ToDateTime(dataReader.Item("LastModifiedOn"))
                End If

                myList.Add(t_courseapplication)
            End While

            Return myList
        End Function
#End Region

#Region "Conversion"
        ''' <summary>
        ''' This method converts the a datatable to strongly typed List of type 'Pelravia.Bank.Model.t_CourseApplication'
        ''' </summary>
        ''' <param name="dt">DataTable that has the data</param>
        ''' <returns>List(of t_CourseApplication)</returns>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.t_CourseApplication)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim t_courseapplicationList As New List(Of Pelravia.Bank.Model.t_CourseApplication)
            Dim t_courseapplication As New Pelravia.Bank.Model.t_CourseApplication
            Dim myProperties As PropertyInfo() = t_courseapplication.[GetType]().GetProperties()

            For Each row As DataRow In dt.Rows
                t_courseapplication = New Pelravia.Bank.Model.t_CourseApplication
                For Each myPropertyInfo As PropertyInfo In myProperties
                    If row(myPropertyInfo.Name) Is DBNull.Value Then
                        myPropertyInfo.SetValue(t_courseapplication, Nothing, Nothing)
                    Else
                        myPropertyInfo.SetValue(t_courseapplication, row(myPropertyInfo.Name), Nothing)
                    End If
                Next
                t_courseapplicationList.Add(t_courseapplication)
            Next

            t_courseapplication = Nothing
            myProperties = Nothing

            Return t_courseapplicationList
        End Function

        ''' <summary>
        ''' This methods convert the List(of t_CourseApplication) to DataTable and returns the same to the caller
        ''' </summary>
        ''' <param name="t_courseapplicationList">List of type Pelravia.Bank.Model.t_CourseApplication</param>
        ''' <returns>DataTable</returns>
        Public Shared Function ToDataTable(t_courseapplicationList As List(Of Pelravia.Bank.Model.t_CourseApplication)) As DataTable
            If t_courseapplicationList.Count = 0 Then
                Return Nothing
            End If
            Dim myProperties As PropertyInfo() = t_courseapplicationList(0).[GetType]().GetProperties()
            Dim myTable As New DataTable
            Dim myRow As DataRow
            For i As Integer = 0 To myProperties.Length - 1
                Dim myProperty As PropertyInfo = myProperties(i)
                If myProperty.PropertyType.IsGenericType Then
                    myTable.Columns.Add(New DataColumn(myProperty.Name, Type.GetType(myProperty.PropertyType.ToString().Substring(myProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    myTable.Columns.Add(New DataColumn(myProperty.Name, myProperty.PropertyType))
                End If
            Next
            For myObjcetindex As Integer = 0 To t_courseapplicationList.Count - 1
                myRow = myTable.NewRow()
                Dim [myObject] As Pelravia.Bank.Model.t_CourseApplication = t_courseapplicationList(myObjcetindex)
                For i As Integer = 0 To myProperties.Length - 1
                    Dim myProperty As PropertyInfo = myProperties(i)
                    If myProperty.GetValue([myObject], Nothing) Is Nothing Then
                        myRow(myProperty.Name) = DBNull.Value
                    Else
                        myRow(myProperty.Name) = myProperty.GetValue([myObject], Nothing)
                    End If
                Next
                myTable.Rows.Add(myRow)
            Next

            myRow = Nothing
            myProperties = Nothing

            Return myTable
        End Function
#End Region

    End Class
End Namespace
