#Region "Namespace"

Imports System
Imports System.Linq

Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

#End Region

Namespace DataAccessLayer

    Public Class x_ServiceTaxAccountHeadMappingDalc

#Region "Insert Method "

        ''' <summary>
        ''' Saves new record into database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are inserted into its respective fields in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <remarks>
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Insert( x_servicetaxaccountheadmapping )  
        ''' </code>
        ''' </remarks>
        Public Shared Sub Insert(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping)
            Insert(x_servicetaxaccountheadmapping, Nothing, String.Empty, 0)
        End Sub
        ''' <summary>
        ''' Saves new record into database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are inserted into its respective fields in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="connectionStringName"> Name of the connection string (from config file) used to save particular object to the intended database. </param>
        ''' <remarks>
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.Insert method includes database as an additional parameter.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Insert( x_servicetaxaccountheadmapping, "MyLocalDB" )  
        ''' </code>
        ''' </remarks>
        Public Shared Sub Insert(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal connectionStringName As String)
            Insert(x_servicetaxaccountheadmapping, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Saves new record into database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are inserted into its respective fields in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="ServiceTaxAccountHeadMappingId"> The value of identity field after saving a record into database. This paramter is passed by reference. </param>
        ''' <remarks>
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Insert( x_servicetaxaccountheadmapping,  ServiceTaxAccountHeadMappingId  )   
        ''' </code>
        ''' </remarks>
        Public Shared Sub Insert(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByRef ServiceTaxAccountHeadMappingId As Integer)
            Insert(x_servicetaxaccountheadmapping, Nothing, String.Empty, ServiceTaxAccountHeadMappingId)
        End Sub

        ''' <summary>
        ''' Saves new record into database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are inserted into its respective fields in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="connectionStringName"> Name of the connection string (from config file) used to save particular object to the intended database. </param>
        ''' <param name="ServiceTaxAccountHeadMappingId"> The value of identity field after saving a record into database. This paramter is passed by reference. </param>
        ''' <remarks>
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.Insert method includes database as an additional parameter.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Insert( x_servicetaxaccountheadmapping, "MyLocalDB",  ServiceTaxAccountHeadMappingId  )   
        ''' </code>
        ''' </remarks>
        Public Shared Sub Insert(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal connectionStringName As String, ByRef ServiceTaxAccountHeadMappingId As Integer)
            Insert(x_servicetaxaccountheadmapping, Nothing, connectionStringName, ServiceTaxAccountHeadMappingId)
        End Sub

        ''' <summary>
        ''' Saves new record into database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are inserted into its respective fields in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="transaction"> DbTransaction object to be used while saving into database. If not Nothing, then the save operation will be executed as a part of bigger transaction. </param>
        ''' <param name="ServiceTaxAccountHeadMappingId"> The value of identity field after saving a record into database. This paramter is passed by reference. </param>
        ''' <remarks>
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Insert( x_servicetaxaccountheadmapping, transaction, ServiceTaxAccountHeadMappingId   )   
        ''' </code>
        ''' </remarks>
        Public Shared Sub Insert(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal transaction As DbTransaction, ByRef ServiceTaxAccountHeadMappingId As Integer)
            Insert(x_servicetaxaccountheadmapping, transaction, String.Empty, ServiceTaxAccountHeadMappingId)
        End Sub

        ''' <summary>
        ''' Saves new record into database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are inserted into its respective fields in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="transaction"> DbTransaction object to be used while saving into database. If not Nothing, then the save operation will be executed as a part of bigger transaction. </param>
        ''' <param name="connectionStringName"> Name of the connection string (from config file) used to save particular object to the intended database. </param>
        ''' <remarks>
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.Insert method includes database as an additional parameter.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Insert( x_servicetaxaccountheadmapping, transaction, "MyLocalDB" )  
        ''' </code>
        ''' </remarks>
        Public Shared Sub Insert(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(x_servicetaxaccountheadmapping, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Saves new record into database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are inserted into its respective fields in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="transaction"> DbTransaction object to be used while saving into database. If not Nothing, then the save operation will be executed as a part of bigger transaction. </param>
        ''' <remarks>
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Insert( x_servicetaxaccountheadmapping, transaction )  
        ''' </code>
        ''' </remarks>
        Public Shared Sub Insert(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal transaction As DbTransaction)
            Insert(x_servicetaxaccountheadmapping, transaction, String.Empty, 0)
        End Sub


        ''' <summary>
        ''' Saves new record into database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are inserted into its respective fields in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="transaction"> DbTransaction object to be used while saving into database. If not Nothing, then the save operation will be executed as a part of bigger transaction. </param>
        ''' <param name="connectionStringName"> Name of the connection string (from config file) used to save particular object to the intended database. </param>
        ''' <param name="ServiceTaxAccountHeadMappingId"> The value of identity field after saving a record into database. This paramter is passed by reference. </param>
        ''' <remarks>
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.Insert method includes database as an additional parameter.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Insert( x_servicetaxaccountheadmapping, transaction, "MyLocalDB",  ServiceTaxAccountHeadMappingId )   
        ''' </code>
        ''' </remarks>
        Public Shared Sub Insert(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ServiceTaxAccountHeadMappingId As Integer)
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim p As Object
            Dim sqlQuery As New StringBuilder

            ' Start building the query. 

            sqlQuery.Append("insert into x_ServiceTaxAccountHeadMapping(")


            sqlQuery.Append("[AccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")


            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")

            'Retrieve identity field value 

            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If x_servicetaxaccountheadmapping.AccountHeadId.HasValue Then
                p = x_servicetaxaccountheadmapping.AccountHeadId
            Else
                p = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, p)


            If x_servicetaxaccountheadmapping.CreatedBy.HasValue Then
                p = x_servicetaxaccountheadmapping.CreatedBy
            Else
                p = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p)


            If x_servicetaxaccountheadmapping.CreatedOn.HasValue AndAlso x_servicetaxaccountheadmapping.CreatedOn.Value <> DateTime.MinValue Then
                p = x_servicetaxaccountheadmapping.CreatedOn
            Else
                p = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p)


            If x_servicetaxaccountheadmapping.LastModifiedBy.HasValue Then
                p = x_servicetaxaccountheadmapping.LastModifiedBy
            Else
                p = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p)


            If x_servicetaxaccountheadmapping.LastModifiedOn.HasValue AndAlso x_servicetaxaccountheadmapping.LastModifiedOn.Value <> DateTime.MinValue Then
                p = x_servicetaxaccountheadmapping.LastModifiedOn
            Else
                p = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p)

            Try
                If transaction Is Nothing Then
                    ServiceTaxAccountHeadMappingId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ServiceTaxAccountHeadMappingId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Method"

        ''' <summary>
        ''' Updates a record in the database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are used to update its respective corresponding fields of a record in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <returns>
        ''' The number of rows updated. (In most cases, only one row is updated.)
        ''' </returns>
        ''' <remarks>
        ''' Upon successful execution, x_ServiceTaxAccountHeadMappingDalc.Update method sets the value of each field into its corresponding column in database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Update( x_servicetaxaccountheadmapping  ) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Update(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping) As Integer
            Dim returnValue As Integer = Update(x_servicetaxaccountheadmapping, Nothing, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are used to update its respective corresponding fields of a record in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="transaction"> DbTransaction object to be used while updating database. If not Nothing, then the update operation will be executed as a part of bigger transaction. </param>
        ''' <returns>
        ''' The number of rows updated. (In most cases, only one row is updated.)
        ''' </returns>
        ''' <remarks>
        ''' Upon successful execution, x_ServiceTaxAccountHeadMappingDalc.Update method sets the value of each field into its corresponding column in database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Update( x_servicetaxaccountheadmapping, transaction ) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Update(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer = Update(x_servicetaxaccountheadmapping, Nothing, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are used to update its respective corresponding fields of a record in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="transaction"> DbTransaction object to be used while updating database. If not Nothing, then the update operation will be executed as a part of bigger transaction. </param>
        ''' <param name="connectionStringName"> Name of the connection string (from config file) used to update particular object in the intended database. </param>
        ''' <returns>
        ''' The number of rows updated. (In most cases, only one row is updated.)
        ''' </returns>
        ''' <remarks>
        ''' Upon successful execution, x_ServiceTaxAccountHeadMappingDalc.Update method sets the value of each field into its corresponding column in database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Update( x_servicetaxaccountheadmapping, transaction, "MyLocalDB" ) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Update(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer = Update(x_servicetaxaccountheadmapping, Nothing, transaction, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are used to update its respective corresponding fields of a record in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="criteria"> Only records satisfying this criteria are updated. Criteria is based on EnterpriseLibrary and is similar to the SQL WHERE clause without having the actual keyword WHERE. </param>
        ''' <returns>
        ''' The number of rows updated. (In most cases, only one row is updated.)
        ''' </returns>
        ''' <remarks>
        ''' Upon successful execution, x_ServiceTaxAccountHeadMappingDalc.Update method sets the value of each field into its corresponding column in database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Update( x_servicetaxaccountheadmapping,  "ServiceTaxAccountHeadMappingId = 12345"  ) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Update(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal criteria As String) As Integer
            Dim returnValue As Integer = Update(x_servicetaxaccountheadmapping, criteria, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are used to update its respective corresponding fields of a record in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="criteria"> Only records satisfying this criteria are updated. Criteria is based on EnterpriseLibrary and is similar to the SQL WHERE clause without having the actual keyword WHERE. </param>
        ''' <param name="connectionStringName"> Name of the connection string (from config file) used to update particular object in the intended database. </param>
        ''' <returns>
        ''' The number of rows updated. (In most cases, only one row is updated.)
        ''' </returns>
        ''' <remarks>
        ''' Upon successful execution, x_ServiceTaxAccountHeadMappingDalc.Update method sets the value of each field into its corresponding column in database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Update( x_servicetaxaccountheadmapping,  "ServiceTaxAccountHeadMappingId = 12345", "MyLocalDB"  ) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Update(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer = Update(x_servicetaxaccountheadmapping, criteria, Nothing, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are used to update its respective corresponding fields of a record in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="criteria"> Only records satisfying this criteria are updated. Criteria is based on EnterpriseLibrary and is similar to the SQL WHERE clause without having the actual keyword WHERE. </param>
        ''' <param name="transaction"> DbTransaction object to be used while updating database. If not Nothing, then the update operation will be executed as a part of bigger transaction. </param>
        ''' <returns>
        ''' The number of rows updated. (In most cases, only one row is updated.)
        ''' </returns>
        ''' <remarks>
        ''' Upon successful execution, x_ServiceTaxAccountHeadMappingDalc.Update method sets the value of each field into its corresponding column in database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Update( x_servicetaxaccountheadmapping, "ServiceTaxAccountHeadMappingId = 12345", transaction ) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Update(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer = Update(x_servicetaxaccountheadmapping, criteria, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping"> A x_ServiceTaxAccountHeadMapping object whose values are used to update its respective corresponding fields of a record in database. It must be a fully populated/hydrated x_servicetaxaccountheadmapping object. </param>
        ''' <param name="criteria"> Only records satisfying this criteria are updated. Criteria is based on EnterpriseLibrary and is similar to the SQL WHERE clause without having the actual keyword WHERE. </param>
        ''' <param name="transaction"> DbTransaction object to be used while updating database. If not Nothing, then the update operation will be executed as a part of bigger transaction. </param>
        ''' <param name="connectionStringName"> Name of the connection string (from config file) used to update particular object in the intended database. </param>
        ''' <returns>
        ''' The number of rows updated. (In most cases, only one row is updated.)
        ''' </returns>
        ''' <remarks>
        ''' Upon successful execution, x_ServiceTaxAccountHeadMappingDalc.Update method sets the value of each field into its corresponding column in database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Update( x_servicetaxaccountheadmapping, "ServiceTaxAccountHeadMappingId = 12345", transaction, "MyLocalDB"  ) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Update(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder


            If x_servicetaxaccountheadmapping.AccountHeadId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

            If x_servicetaxaccountheadmapping.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_servicetaxaccountheadmapping.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_servicetaxaccountheadmapping.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_servicetaxaccountheadmapping.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then

                sqlQuery.AppendFormat("  where  ServiceTaxAccountHeadMappingId = {0}", db.BuildParameterName("ServiceTaxAccountHeadMappingId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            sqlQuery.Insert(0, "update x_ServiceTaxAccountHeadMapping set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            If x_servicetaxaccountheadmapping.AccountHeadId IsNot Nothing Then
                If x_servicetaxaccountheadmapping.AccountHeadId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_servicetaxaccountheadmapping.AccountHeadId)
                End If
            End If

            If x_servicetaxaccountheadmapping.CreatedBy IsNot Nothing Then
                If x_servicetaxaccountheadmapping.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_servicetaxaccountheadmapping.CreatedBy)
                End If
            End If

            If x_servicetaxaccountheadmapping.CreatedOn IsNot Nothing Then
                If x_servicetaxaccountheadmapping.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_servicetaxaccountheadmapping.CreatedOn)
                End If
            End If

            If x_servicetaxaccountheadmapping.LastModifiedBy IsNot Nothing Then
                If x_servicetaxaccountheadmapping.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_servicetaxaccountheadmapping.LastModifiedBy)
                End If
            End If

            If x_servicetaxaccountheadmapping.LastModifiedOn IsNot Nothing Then
                If x_servicetaxaccountheadmapping.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_servicetaxaccountheadmapping.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ServiceTaxAccountHeadMappingId"), DbType.Int32, x_servicetaxaccountheadmapping.ServiceTaxAccountHeadMappingId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If

                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes x_ServiceTaxAccountHeadMapping from database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping">A x_ServiceTaxAccountHeadMapping object which is used to delete a record from database. The record is deleted from database which matches primary key(s) of this object.</param>
        ''' <returns>
        ''' The number of rows deleted. (In most cases, only one row is deleted.)
        ''' </returns>
        ''' <remarks>
        ''' System finds the value(s) of primary key(s) from x_servicetaxaccountheadmapping object and deletes record having given value(s) of primary key(s) from database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Delete( x_servicetaxaccountheadmapping )  
        ''' </code>
        ''' </remarks>
        Public Shared Function Delete(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping) As Integer
            Dim returnValue As Integer = Delete(x_servicetaxaccountheadmapping, Nothing, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes x_ServiceTaxAccountHeadMapping from database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping">A x_ServiceTaxAccountHeadMapping object which is used to delete a record from database. The record is that which matches primary key(s) of this object. </param>
        ''' <param name="transaction">DbTransaction object to be used while deleting a record from database. If not Nothing, then the delete operation will be executed as a part of bigger transaction.</param>
        ''' <returns>
        ''' The number of rows deleted. (In most cases, only one row is deleted.)
        ''' </returns>
        ''' <remarks>
        ''' System finds the value(s) of primary key(s) from x_servicetaxaccountheadmapping object and deletes record having given value(s) of primary key(s) from database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Delete( x_servicetaxaccountheadmapping, transaction )  
        ''' </code>
        ''' </remarks>
        Public Shared Function Delete(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer = Delete(x_servicetaxaccountheadmapping, Nothing, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes x_ServiceTaxAccountHeadMapping from database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping">A x_ServiceTaxAccountHeadMapping object which is used to delete a record from database. The record is deleted from database which matches primary key(s) of this object.</param>
        ''' <param name="transaction">DbTransaction object to be used while deleting a record from database. If not Nothing, then the delete operation will be executed as a part of bigger transaction.</param>
        ''' <param name="connectionStringName">Name of the connection string (from config file) used to delete a record from the intended database. </param>
        ''' <returns>
        ''' The number of rows deleted. (In most cases, only one row is deleted.)
        ''' </returns>
        ''' <remarks>
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.Delete method includes database as an additional parameter. 
        ''' System finds the value(s) of primary key(s) from x_servicetaxaccountheadmapping object and deletes record having given value(s) of primary key(s) from database.
        ''' <code> 
        ''' Dim x_servicetaxaccountheadmapping As New x_servicetaxaccountheadmapping()
        ''' Delete( x_servicetaxaccountheadmapping, transaction, "MyLocalDB"  )  
        ''' </code>
        ''' </remarks>
        Public Shared Function Delete(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer = Delete(x_servicetaxaccountheadmapping, Nothing, transaction, connectionStringName)
            Return returnValue
        End Function


        ''' <summary>
        ''' Deletes x_ServiceTaxAccountHeadMapping from database. 
        ''' </summary>
        ''' <param name="criteria">Only records satisfying this criteria will be deleted. Criteria is based on EnterpriseLibrary and is similar to the SQL WHERE clause without having the actual keyword WHERE.</param>
        ''' <returns>
        ''' The number of rows deleted. (In most cases, only one row is deleted.)
        ''' </returns>
        ''' <remarks>
        ''' <code> 
        ''' x_servicetaxaccountheadmappingDalc.Delete("ServiceTaxAccountHeadMappingId=12345") 
        ''' </code>
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes x_ServiceTaxAccountHeadMapping from database. 
        ''' </summary>
        ''' <param name="criteria">Only records that satisfy this criteria will be deleted. Criteria should be based on EnterpriseLibrary and should be similar to the SQL WHERE clause without having the actual keyword WHERE. </param>
        ''' <param name="connectionStringName">Name of the connection string (from config file) used to delete a record from the intended database. </param>
        ''' <returns>
        ''' The number of rows deleted. (In most cases, only one row is deleted.)
        ''' </returns>
        ''' <remarks>
        ''' <code> 
        ''' x_servicetaxaccountheadmappingDalc.Delete("ServiceTaxAccountHeadMappingId=12345", "MyLocalDB") 
        ''' </code>
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes x_ServiceTaxAccountHeadMapping from database. 
        ''' </summary>
        ''' <param name="criteria">Only records that satisfy this criteria will be deleted. Criteria should be based on EnterpriseLibrary and should be similar to the SQL WHERE clause without having the actual keyword WHERE. </param>
        ''' <param name="transaction">DbTransaction object to be used while deleting a record from database. If not Nothing, then the delete operation will be executed as a part of bigger transaction.</param>
        ''' <returns>
        ''' The number of rows deleted. (In most cases, only one row is deleted.)
        ''' </returns>
        ''' <remarks>
        ''' <code> 
        ''' x_servicetaxaccountheadmappingDalc.Delete("ServiceTaxAccountHeadMappingId=12345", transaction) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes x_ServiceTaxAccountHeadMapping from database. 
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmapping">A x_ServiceTaxAccountHeadMapping object which is used to delete a record from database when no criteria is given. The record is that which matches primary key(s) of this object. </param>
        ''' <param name="criteria">Only records that satisfy this criteria will be deleted. Criteria should be based on EnterpriseLibrary and should be similar to the SQL WHERE clause without having the actual keyword WHERE. </param>
        ''' <param name="transaction">DbTransaction object to be used while deleting a record from database. If not Nothing, then the delete operation will be executed as a part of bigger transaction.</param>
        ''' <param name="connectionStringName">Name of the connection string (from config file) used to delete a record from the intended database. </param>
        ''' <returns>
        ''' The number of rows deleted. (In most cases, only one row is deleted.)
        ''' </returns>
        ''' <remarks>
        ''' If "criteria" is empty, system finds the value(s) of primary key(s) from x_servicetaxaccountheadmapping object and deletes record having given value(s) of primary key(s) from database; otherwise records satisfying "criteria" are deleted.
        ''' <code> 
        ''' x_servicetaxaccountheadmappingDalc.Delete(Nothing, "ServiceTaxAccountHeadMappingId=12345", Nothing, "MyLocalDB") 
        ''' </code>
        ''' </remarks>
        Public Shared Function Delete(ByVal x_servicetaxaccountheadmapping As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim returnValue As Integer

            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from x_ServiceTaxAccountHeadMapping")

            If String.IsNullOrEmpty(criteria) Then

                sqlQuery.AppendFormat(" where ServiceTaxAccountHeadMappingId =  {0}", db.BuildParameterName("ServiceTaxAccountHeadMappingId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ServiceTaxAccountHeadMappingId"), DbType.Int32, x_servicetaxaccountheadmapping.ServiceTaxAccountHeadMappingId)
            End If

            Try
                If transaction Is Nothing Then
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return returnValue
        End Function

#End Region

#Region "Select Methods"

        ''' <summary>
        ''' Gets a collection of x_ServiceTaxAccountHeadMapping objects. 
        ''' </summary>
        ''' <returns>
        ''' It returns a collection of x_ServiceTaxAccountHeadMapping objects containing records retrieved from database. If no records are found, an empty collection is returned.
        ''' </returns>
        ''' <remarks>
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.Retrieve method does not include any additional parameter.
        ''' The entire record set from x_servicetaxaccountheadmapping table is retrieved when this method is used.
        ''' <code> 
        '''  x_servicetaxaccountheadmappingDalc.Retrieve() 
        ''' </code>
        ''' </remarks>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping)
            Dim returnValue As List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping) = Retrieve(String.Empty, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Gets a collection of x_ServiceTaxAccountHeadMapping objects. 
        ''' </summary>
        ''' <param name="criteria"> Only records satisfying this criteria are returned. Criteria is based on EnterpriseLibrary and is similar to the SQL WHERE clause without having the actual keyword WHERE.</param>
        ''' <returns>
        ''' It returns a collection of x_ServiceTaxAccountHeadMapping objects containing records retrieved from database that satisfy the given criteria. If no records are found, an empty collection is returned.
        ''' </returns>
        ''' <remarks>
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.Retrieve method does not include any additional parameter.
        ''' <code> 
        '''  Dim criteria As String 
        '''  criteria = "ServiceTaxAccountHeadMappingId = 12345" 
        '''  x_servicetaxaccountheadmappingDalc.Retrieve(criteria) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping)
            Dim returnValue As List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping) = Retrieve(criteria, String.Empty)
            Return returnValue
        End Function


        ''' <summary>
        ''' Gets a collection of x_ServiceTaxAccountHeadMapping objects. 
        ''' </summary>
        ''' <param name="criteria"> Only records satisfying this criteria are returned. Criteria is based on EnterpriseLibrary and is similar to the SQL WHERE clause without having the actual keyword WHERE.</param>
        ''' <param name="connectionStringName"> Name of the connection string (from config file) used to get records from intended database.</param>
        ''' <returns>
        ''' It returns a collection of x_ServiceTaxAccountHeadMapping objects containing records retrieved from database that satisfy the given criteria. If no records are found, an empty collection is returned.
        ''' </returns>
        ''' <remarks>
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.Retrieve method includes database as an additional parameter.
        ''' <code> 
        '''  Dim criteria As String 
        '''  criteria = "ServiceTaxAccountHeadMappingId = 12345" 
        '''  x_servicetaxaccountheadmappingDalc.Retrieve(criteria ,"MyLocalDB" ) 
        ''' </code>
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping)
            Dim db As Database

            Dim sql As String = "select * from x_ServiceTaxAccountHeadMapping"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing

            Try
                reader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)

                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If reader IsNot Nothing AndAlso reader.IsClosed = False Then
                    reader.Close()
                End If

            End Try
        End Function

#End Region

#Region "RetrieveByKey Methods"

        ''' <summary>
        ''' Gets a x_ServiceTaxAccountHeadMapping object. 
        ''' It returns a record from "x_ServiceTaxAccountHeadMapping" table that matches the given primary key.
        ''' </summary>
        ''' <remarks>
        ''' This method is an overloaded method. This variant does not use transactions and it needs the connection string name to be passed in. 
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.RetrieveByKey method includes the primary key values and database as parameters.
        ''' <code> 
        ''' x_servicetaxaccountheadmappingDalc.RetrieveByKey(servicetaxaccountheadmappingid,  "MyLocalDB") 
        ''' </code>
        ''' </remarks>
        Public Shared Function RetrieveByKey(ByVal servicetaxaccountheadmappingid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping

            Dim itemList As List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping) = Retrieve(String.Format("ServiceTaxAccountHeadMappingId = {0}", servicetaxaccountheadmappingid), connectionStringName)

            If itemList.Count = 0 Then
                Return Nothing
            Else
                Return itemList(0)
            End If
        End Function


        ''' <summary>
        ''' Gets a x_ServiceTaxAccountHeadMapping object. 
        ''' It returns a record from "x_ServiceTaxAccountHeadMapping" table that matches the given primary key.
        ''' </summary>
        ''' <remarks>
        ''' This method is an overloaded method. This variant does not use transactions and retrieves record from the default database. 
        ''' The call to x_ServiceTaxAccountHeadMappingDalc.RetrieveByKey method includes the primary key values as parameters.
        ''' <code> 
        ''' x_servicetaxaccountheadmappingDalc.RetrieveByKey(servicetaxaccountheadmappingid) 
        ''' </code>
        ''' </remarks>
        Public Shared Function RetrieveByKey(ByVal servicetaxaccountheadmappingid As Integer) As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping

            Dim returnValue As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping = RetrieveByKey(servicetaxaccountheadmappingid, String.Empty)
            Return returnValue

        End Function

#End Region

#Region "BuildList and BuildModel Methods"

        ''' <summary>
        ''' To build a collection of x_ServiceTaxAccountHeadMapping objects from  "x_ServiceTaxAccountHeadMapping" table. 
        ''' </summary>
        ''' <param name="dataReader"> Data reader object from which records are retrieved and saved into a collection of x_ServiceTaxAccountHeadMapping objects.</param>
        ''' <returns>
        ''' It returns a collection of x_ServiceTaxAccountHeadMapping objects containing records retrieved from database.
        ''' </returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping)
            Dim l As New List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping)
            Dim f As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping

            While dataReader.Read()

                f = New Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping()

                If Not IsDBNull(dataReader("ServiceTaxAccountHeadMappingId")) Then
                    f.ServiceTaxAccountHeadMappingId = CType(dataReader("ServiceTaxAccountHeadMappingId"), Integer)
                End If
                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    f.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    f.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    f.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    f.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    f.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                l.Add(f)
            End While

            Return l
        End Function

        ''' <summary>
        ''' Enables changing the Model (Entity/DTO) class without changing other code.
        '''<code>
        '''     x_ServiceTaxAccountHeadMappingDalc.ToListOfObjects(x_ServiceTaxAccountHeadMappingDalc.ToDataTable(x_servicetaxaccountheadmappingList))
        '''</code>
        ''' </summary>
        ''' <param name="dt">A DataTable returned using ToDataTable method</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim l As New List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping)
            Dim f As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping
            Dim dr As DataRow
            f = New Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping()
            Dim fields() As System.Reflection.PropertyInfo = f.GetType().GetProperties()

            Dim i As Integer = 0
            Dim fi As System.Reflection.PropertyInfo
            While (i < dt.Rows.Count)
                dr = dt.Rows(i)
                f = New Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping()

                For Each fi In fields

                    If dr(fi.Name) Is DBNull.Value Then
                        fi.SetValue(f, Nothing, Nothing)
                    Else
                        fi.SetValue(f, dr(fi.Name), Nothing)
                    End If

                Next
                l.Add(f)
                i += 1
            End While
            f = Nothing
            fields = Nothing

            Return l

        End Function
        ''' <summary>
        '''  Enables changing the Model (Entity/DTO) class without changing other code.
        '''<code>
        '''     x_ServiceTaxAccountHeadMappingDalc.ToDataTable(x_servicetaxaccountheadmappingDalc.Retrieve(criteria))
        '''</code>
        ''' </summary>
        ''' <param name="x_servicetaxaccountheadmappingList">A List(OF x_ServiceTaxAccountHeadMapping) returned from Retrieve method of Dalc</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function ToDataTable(ByVal x_servicetaxaccountheadmappingList As List(Of Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping)) As DataTable
            If x_servicetaxaccountheadmappingList.Count = 0 Then
                Return Nothing
            End If

            Dim fields() As System.Reflection.PropertyInfo = x_servicetaxaccountheadmappingList(0).GetType().GetProperties()
            Dim table As New DataTable()
            Dim fi As System.Reflection.PropertyInfo
            Dim i As Integer = 0
            While (i < fields.Length)
                fi = fields(i)

                If (fi.PropertyType.IsGenericType) Then
                    table.Columns.Add(New DataColumn(fi.Name, System.Type.GetType(fi.PropertyType.ToString().Substring(fi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    table.Columns.Add(New DataColumn(fi.Name, fi.PropertyType))
                End If

                i += 1
            End While
            Dim dr As DataRow
            i = 0
            Dim f As Pelravia.Bank.Model.x_ServiceTaxAccountHeadMapping
            While (i < x_servicetaxaccountheadmappingList.Count)
                f = x_servicetaxaccountheadmappingList(i)
                dr = table.NewRow()

                For Each fi In fields

                    If fi.GetValue(f, Nothing) Is Nothing Then
                        dr(fi.Name) = DBNull.Value
                    Else
                        dr(fi.Name) = fi.GetValue(f, Nothing)
                    End If

                Next

                table.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            fields = Nothing
            Return table
        End Function

#End Region
    End Class
End Namespace
