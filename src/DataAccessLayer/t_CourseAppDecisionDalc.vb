Imports System
Imports System.Data
Imports System.Text
Imports System.Data.Common
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection
Imports Pelravia.Bank.Model.Common

Namespace DataAccessLayer

    ''' <summary>
    ''' t_CourseAppDecisionDalc is a DAL class object having CURD related functions for t_CourseAppDecision entity object 
    ''' </summary>
    ''' <remarks>
    ''' <list type="bullet">
    ''' <listheader><b>Modification History:</b></listheader>
    ''' <item><b>Created:</b> Mar 22, 2010</item>
    ''' </list>
    ''' </remarks>
    Public Class t_CourseAppDecisionDalc

#Region "Create buisness object"

        ''' <summary>
        ''' The method is overloaded to accept the primitive data type  parameters 
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_courseappdecision As t_CourseAppDecision)
            Dim CourseAppDecisionId As Integer = 0
            Insert(t_courseappdecision, Nothing, String.Empty, CourseAppDecisionId)
        End Sub

        ''' <summary>
        ''' Insert using the connection string name other than the default one.
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_courseappdecision As t_CourseAppDecision, ByVal connectionStringName As String)
            Dim CourseAppDecisionId As Integer = 0
            Insert(t_courseappdecision, Nothing, connectionStringName, CourseAppDecisionId)
        End Sub

        ''' <summary>
        ''' Insert obtaining the generated key value back from the database
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="CourseAppDecisionId">generated key value from the database</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_courseappdecision As t_CourseAppDecision, ByRef CourseAppDecisionId As Integer)
            Insert(t_courseappdecision, Nothing, String.Empty, CourseAppDecisionId)
        End Sub

        ''' <summary>
        ''' Insert obtaining the generated key value back from the database using the connection string name other than the default one.
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <param name="CourseAppDecisionId">generated key value from the database</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_courseappdecision As t_CourseAppDecision, ByVal connectionStringName As String, ByRef CourseAppDecisionId As Integer)
            Insert(t_courseappdecision, Nothing, connectionStringName, CourseAppDecisionId)
        End Sub

        ''' <summary>
        ''' Insert using the Transaction object obtaining the generated key value back from the database
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="transaction">a valid transaction object</param>
        ''' <param name="CourseAppDecisionId">generated key value from the database</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_courseappdecision As t_CourseAppDecision, ByVal transaction As DbTransaction, ByRef CourseAppDecisionId As Integer)
            Insert(t_courseappdecision, transaction, String.Empty, CourseAppDecisionId)
        End Sub


        ''' <summary>
        ''' Insert using the Transaction object using the connection string name other than the default one.
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="transaction">a valid transaction object</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_courseappdecision As t_CourseAppDecision, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim CourseAppDecisionId As Integer = 0
            Insert(t_courseappdecision, transaction, connectionStringName, CourseAppDecisionId)
        End Sub

        ''' <summary>
        ''' Insert using the Transaction object
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="transaction">a valid transaction object</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_courseappdecision As t_CourseAppDecision, ByVal transaction As DbTransaction)
            Dim CourseAppDecisionId As Integer = 0
            Insert(t_courseappdecision, transaction, String.Empty, CourseAppDecisionId)
        End Sub

        ''' <summary>
        ''' Main Insert method 
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="transaction">a valid transaction object</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <param name="CourseAppDecisionId">generated key value from the database</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_courseappdecision As t_CourseAppDecision, _
                                 ByVal transaction As DbTransaction, ByVal connectionStringName As String, _
                                 ByRef CourseAppDecisionId As Integer)

            Dim db_enterpriselibrary As Database

            'Instantiate Database class using db, a Database object obtained from DatabaseFactory
            If String.IsNullOrEmpty(connectionStringName) Then
                db_enterpriselibrary = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db_enterpriselibrary = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCMD_enterpriselibrary As DbCommand

            Dim sqlCommand As New StringBuilder()

            sqlCommand.Append("insert into t_CourseAppDecision(")

            sqlCommand.Append("[CourseApplicationId], [EffectiveDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

            sqlCommand.Append(") values( ")

            sqlCommand.AppendFormat("{0}", db_enterpriselibrary.BuildParameterName("CourseApplicationId"))

            sqlCommand.AppendFormat(",{0}", db_enterpriselibrary.BuildParameterName("EffectiveDate"))

            sqlCommand.AppendFormat(",{0}", db_enterpriselibrary.BuildParameterName("Remarks"))

            sqlCommand.AppendFormat(",{0}", db_enterpriselibrary.BuildParameterName("CreatedBy"))

            sqlCommand.AppendFormat(",{0}", db_enterpriselibrary.BuildParameterName("CreatedOn"))

            sqlCommand.AppendFormat(",{0}", db_enterpriselibrary.BuildParameterName("LastModifiedBy"))

            sqlCommand.AppendFormat(",{0}", db_enterpriselibrary.BuildParameterName("LastModifiedOn"))

            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")

            dbCMD_enterpriselibrary = db_enterpriselibrary.GetSqlStringCommand(sqlCommand.ToString())

            Dim ps_CourseApplicationId As Object
            If t_courseappdecision.CourseApplicationId IsNot Nothing Then
                ps_CourseApplicationId = t_courseappdecision.CourseApplicationId
            Else
                ps_CourseApplicationId = DBNull.Value
            End If
            db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CourseApplicationId"), DbType.Int32, ps_CourseApplicationId)

            Dim ps_EffectiveDate As Object
            If t_courseappdecision.EffectiveDate IsNot Nothing AndAlso t_courseappdecision.EffectiveDate.Value <> DateTime.MinValue Then
                ps_EffectiveDate = t_courseappdecision.EffectiveDate
            Else
                ps_EffectiveDate = DBNull.Value
            End If
            db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("EffectiveDate"), DbType.DateTime, ps_EffectiveDate)

            Dim ps_Remarks As Object
            If t_courseappdecision.Remarks IsNot Nothing Then
                ps_Remarks = t_courseappdecision.Remarks
            Else
                ps_Remarks = DBNull.Value
            End If
            db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("Remarks"), DbType.String, ps_Remarks)

            Dim ps_CreatedBy As Object
            If t_courseappdecision.CreatedBy IsNot Nothing Then
                ps_CreatedBy = t_courseappdecision.CreatedBy
            Else
                ps_CreatedBy = DBNull.Value
            End If
            db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CreatedBy"), DbType.Int32, ps_CreatedBy)

            Dim ps_CreatedOn As Object
            If t_courseappdecision.CreatedOn IsNot Nothing AndAlso t_courseappdecision.CreatedOn.Value <> DateTime.MinValue Then
                ps_CreatedOn = t_courseappdecision.CreatedOn
            Else
                ps_CreatedOn = DBNull.Value
            End If
            db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CreatedOn"), DbType.DateTime, ps_CreatedOn)

            Dim ps_LastModifiedBy As Object
            If t_courseappdecision.LastModifiedBy IsNot Nothing Then
                ps_LastModifiedBy = t_courseappdecision.LastModifiedBy
            Else
                ps_LastModifiedBy = DBNull.Value
            End If
            db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("LastModifiedBy"), DbType.Int32, ps_LastModifiedBy)

            Dim ps_LastModifiedOn As Object
            If t_courseappdecision.LastModifiedOn IsNot Nothing AndAlso t_courseappdecision.LastModifiedOn.Value <> DateTime.MinValue Then
                ps_LastModifiedOn = t_courseappdecision.LastModifiedOn
            Else
                ps_LastModifiedOn = DBNull.Value
            End If
            db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("LastModifiedOn"), DbType.DateTime, ps_LastModifiedOn)

            Try
                If transaction Is Nothing Then
                    CourseAppDecisionId = CInt(db_enterpriselibrary.ExecuteScalar(dbCMD_enterpriselibrary))
                Else
                    CourseAppDecisionId = CInt(db_enterpriselibrary.ExecuteScalar(dbCMD_enterpriselibrary, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso _
                   dbCMD_enterpriselibrary.Connection IsNot Nothing AndAlso _
                   dbCMD_enterpriselibrary.Connection.State = ConnectionState.Open Then
                    dbCMD_enterpriselibrary.Connection.Close()
                End If
            End Try

        End Sub

#End Region

#Region "Modify buisness object"

        ''' <summary>
        ''' Update call for t_CourseAppDecision object using primary key (CourseAppDecisionId) to identify the record to be updated
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Update(ByVal t_courseappdecision As t_CourseAppDecision) As Integer
            Update = Update(t_courseappdecision, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Update call for t_CourseAppDecision object using primary key (CourseAppDecisionId) to identify the record to be updated
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="transaction">A valid transaction object</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Update(ByVal t_courseappdecision As t_CourseAppDecision, ByVal transaction As DbTransaction) As Integer
            Update = Update(t_courseappdecision, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update call for t_CourseAppDecision object using primary key (CourseAppDecisionId) to identify the record to be updated
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <param name="transaction">A valid transaction object</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Update(ByVal t_courseappdecision As t_CourseAppDecision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(t_courseappdecision, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Update call for t_CourseAppDecision object using 'where clause'
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="criteria">valid SQL where clause to identify the record to be updated</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Update(ByVal t_courseappdecision As t_CourseAppDecision, ByVal criteria As String) As Integer
            Update = Update(t_courseappdecision, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Update call for t_CourseAppDecision object using where clause  using the connection string name other than the default one.
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="criteria">valid SQL where clause to identify the record to be updated</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Update(ByVal t_courseappdecision As t_CourseAppDecision, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(t_courseappdecision, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Update call for t_CourseAppDecision object using where clause using the Transaction object 
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="criteria">valid SQL where clause to identify the record to be updated</param>
        ''' <param name="transaction">a valid transaction object</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Update(ByVal t_courseappdecision As t_CourseAppDecision, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(t_courseappdecision, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update call for t_CourseAppDecision object using where clause  using the Transaction object and using the connection string name other than the default one.
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="criteria">valid SQL where clause to identify the record to be updated</param>
        ''' <param name="transaction">a valid transaction object</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Update(ByVal t_courseappdecision As t_CourseAppDecision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db_enterpriselibrary As Database

            'Instantiate Database class using db, a Database object obtained from DatabaseFactory
            If String.IsNullOrEmpty(connectionStringName) Then
                db_enterpriselibrary = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db_enterpriselibrary = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCMD_enterpriselibrary As DbCommand

            Dim sqlCommand As New StringBuilder()

            If t_courseappdecision.CourseApplicationId IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CourseApplicationId = {0}", db_enterpriselibrary.BuildParameterName("CourseApplicationId"))

            End If

            If t_courseappdecision.EffectiveDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EffectiveDate = {0}", db_enterpriselibrary.BuildParameterName("EffectiveDate"))

            End If

            If t_courseappdecision.Remarks IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remarks = {0}", db_enterpriselibrary.BuildParameterName("Remarks"))

            End If

            If t_courseappdecision.CreatedBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db_enterpriselibrary.BuildParameterName("CreatedBy"))

            End If

            If t_courseappdecision.CreatedOn IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db_enterpriselibrary.BuildParameterName("CreatedOn"))

            End If

            If t_courseappdecision.LastModifiedBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db_enterpriselibrary.BuildParameterName("LastModifiedBy"))

            End If

            If t_courseappdecision.LastModifiedOn IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db_enterpriselibrary.BuildParameterName("LastModifiedOn"))

            End If

            If sqlCommand.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  CourseAppDecisionId = {0}", db_enterpriselibrary.BuildParameterName("CourseAppDecisionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand.Insert(0, "update t_CourseAppDecision set ")

            dbCMD_enterpriselibrary = db_enterpriselibrary.GetSqlStringCommand(sqlCommand.ToString())

            If t_courseappdecision.CourseApplicationId IsNot Nothing Then
                If t_courseappdecision.CourseApplicationId.Value = Integer.MinValue Then
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CourseApplicationId"), DbType.Int32, DBNull.Value)
                Else
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CourseApplicationId"), DbType.Int32, t_courseappdecision.CourseApplicationId)
                End If
            End If

            If t_courseappdecision.EffectiveDate IsNot Nothing Then
                If t_courseappdecision.EffectiveDate.Value = Date.MinValue Then
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("EffectiveDate"), DbType.DateTime, DBNull.Value)
                Else
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("EffectiveDate"), DbType.DateTime, t_courseappdecision.EffectiveDate)
                End If
            End If

            If t_courseappdecision.Remarks IsNot Nothing Then
                db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("Remarks"), DbType.String, t_courseappdecision.Remarks)
            End If

            If t_courseappdecision.CreatedBy IsNot Nothing Then
                If t_courseappdecision.CreatedBy.Value = Integer.MinValue Then
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CreatedBy"), DbType.Int32, t_courseappdecision.CreatedBy)
                End If
            End If

            If t_courseappdecision.CreatedOn IsNot Nothing Then
                If t_courseappdecision.CreatedOn.Value = Date.MinValue Then
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CreatedOn"), DbType.DateTime, t_courseappdecision.CreatedOn)
                End If
            End If

            If t_courseappdecision.LastModifiedBy IsNot Nothing Then
                If t_courseappdecision.LastModifiedBy.Value = Integer.MinValue Then
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("LastModifiedBy"), DbType.Int32, t_courseappdecision.LastModifiedBy)
                End If
            End If

            If t_courseappdecision.LastModifiedOn IsNot Nothing Then
                If t_courseappdecision.LastModifiedOn.Value = Date.MinValue Then
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_courseappdecision.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CourseAppDecisionId"), DbType.Int32, t_courseappdecision.CourseAppDecisionId)
            End If

            Dim returnValue As Integer

            Try
                If transaction Is Nothing Then
                    returnValue = db_enterpriselibrary.ExecuteNonQuery(dbCMD_enterpriselibrary)
                Else
                    returnValue = db_enterpriselibrary.ExecuteNonQuery(dbCMD_enterpriselibrary, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso _
                   dbCMD_enterpriselibrary.Connection IsNot Nothing AndAlso _
                   dbCMD_enterpriselibrary.Connection.State = ConnectionState.Open Then
                    dbCMD_enterpriselibrary.Connection.Close()
                End If
            End Try
            Return returnValue
        End Function

#End Region

#Region "Remove business object"

        ''' <summary>
        ''' Delete call for t_CourseAppDecision object using primary key (CourseAppDecisionId) to identify the record to be deleted.
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Delete(ByVal t_courseappdecision As t_CourseAppDecision) As Integer
            Delete = Delete(t_courseappdecision, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Delete call for t_CourseAppDecision object using primary key (CourseAppDecisionId) to identify the record to be deleted.
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="transaction">A valid transaction object</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Delete(ByVal t_courseappdecision As t_CourseAppDecision, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(t_courseappdecision, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Delete call for t_CourseAppDecision object using primary key (CourseAppDecisionId) to identify the record to be deleted.
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <param name="transaction">A valid transaction object</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Delete(ByVal t_courseappdecision As t_CourseAppDecision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(t_courseappdecision, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Overloaded method to delete by passing only the Criteria string
        ''' </summary>
        ''' <param name="criteria">Criteria string</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function


        ''' <summary>
        ''' Overloaded method to delete by passing the connectionstringname and criteria string
        ''' </summary>
        ''' <param name="criteria">Criteria string</param>
        ''' <param name="connectionStringName">valid connection string name</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Overloaded method to delete by passing the criteria string and the transaction object
        ''' </summary>
        ''' <param name="criteria">Criteria string</param>
        ''' <param name="transaction">A valid transaction object</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Main Delete method 
        ''' </summary>
        ''' <param name="t_courseappdecision">object of type t_CourseAppDecision</param>
        ''' <param name="criteria">criteria string</param>
        ''' <param name="transaction">a valid transaction object</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Delete(ByVal t_courseappdecision As t_CourseAppDecision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db_enterpriselibrary As Database

            'Instantiate Database class using db, a Database object obtained from DatabaseFactory
            If String.IsNullOrEmpty(connectionStringName) Then
                db_enterpriselibrary = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db_enterpriselibrary = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCMD_enterpriselibrary As DbCommand

            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from t_CourseAppDecision")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where CourseAppDecisionId =  {0}", db_enterpriselibrary.BuildParameterName("CourseAppDecisionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCMD_enterpriselibrary = db_enterpriselibrary.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db_enterpriselibrary.AddInParameter(dbCMD_enterpriselibrary, db_enterpriselibrary.BuildParameterName("CourseAppDecisionId"), DbType.Int32, t_courseappdecision.CourseAppDecisionId)
            End If

            Dim returnValue As Integer

            Try
                If transaction Is Nothing Then
                    returnValue = db_enterpriselibrary.ExecuteNonQuery(dbCMD_enterpriselibrary)
                Else
                    returnValue = db_enterpriselibrary.ExecuteNonQuery(dbCMD_enterpriselibrary, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso _
                   dbCMD_enterpriselibrary.Connection IsNot Nothing AndAlso _
                   dbCMD_enterpriselibrary.Connection.State = ConnectionState.Open Then
                    dbCMD_enterpriselibrary.Connection.Close()
                End If
            End Try

            Return returnValue
        End Function

#End Region

#Region "Select business object"

        ''' <summary>
        ''' Retrieve call for t_CourseAppDecision object using where clause  using the connection string name other than the default one.
        ''' </summary>
        ''' <param name="criteria">valid SQL where clause to filter the records to be retrieved</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_CourseAppDecision)

            Dim sqlCommand As String = "select * from t_CourseAppDecision"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If

            Dim db_enterpriselibrary As Database

            'Instantiate Database class using db, a Database object obtained from DatabaseFactory
            If String.IsNullOrEmpty(connectionStringName) Then
                db_enterpriselibrary = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db_enterpriselibrary = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db_enterpriselibrary.ExecuteReader(CommandType.Text, sqlCommand)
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
        ''' Retrieve all t_CourseAppDecision objects
        ''' </summary>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Retrieve() As List(Of t_CourseAppDecision)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieve call for t_CourseAppDecision object using where clause 
        ''' </summary>
        ''' <param name="criteria">valid SQL where clause to filter the records to be retrieved</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of t_CourseAppDecision)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Selects a single record from the t_CourseAppDecision table.
        ''' </summary>
        ''' <param name="courseappdecisionid">courseappdecisionid</param>
        ''' <param name="connectionStringName">A valid connectionstring name in application configuration</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function RetrieveByKey(ByVal courseappdecisionid As Integer, ByVal connectionStringName As String) As t_CourseAppDecision
            Dim t_courseappdecisionList As List(Of t_CourseAppDecision) = _
                                    Retrieve(String.Format("CourseAppDecisionId = {0}", _
                                    courseappdecisionid), connectionStringName)

            If t_courseappdecisionList.Count = 0 Then
                Return Nothing
            End If

            Return t_courseappdecisionList.Item(0)
        End Function

        ''' <summary>
        ''' Selects a single record from the t_CourseAppDecision table.
        ''' </summary>
        ''' <param name="courseappdecisionid">courseappdecisionid</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function RetrieveByKey(ByVal courseappdecisionid As Integer) As t_CourseAppDecision
            RetrieveByKey = RetrieveByKey(courseappdecisionid, String.Empty)
        End Function

        ''' <summary>
        ''' Private method which has the logic to build the list
        ''' </summary>
        ''' <param name="dataReader">valid dataReader object</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of t_CourseAppDecision)

            Dim t_courseappdecisionList As New List(Of t_CourseAppDecision)
            Dim t_courseappdecision As t_CourseAppDecision

            Do While dataReader.Read()

                t_courseappdecision = New t_CourseAppDecision

                If Not IsDBNull(dataReader("CourseAppDecisionId")) Then
                    t_courseappdecision.CourseAppDecisionId = CType(dataReader("CourseAppDecisionId"), Integer)
                End If

                If Not IsDBNull(dataReader("CourseApplicationId")) Then
                    t_courseappdecision.CourseApplicationId = CType(dataReader("CourseApplicationId"), Integer)
                End If

                If Not IsDBNull(dataReader("EffectiveDate")) Then
                    t_courseappdecision.EffectiveDate = CType(dataReader("EffectiveDate"), Date)
                End If

                If Not IsDBNull(dataReader("Remarks")) Then
                    t_courseappdecision.Remarks = CType(dataReader("Remarks"), String)
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    t_courseappdecision.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    t_courseappdecision.CreatedOn = CType(dataReader("CreatedOn"), Date)
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    t_courseappdecision.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    t_courseappdecision.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
                End If

                t_courseappdecisionList.Add(t_courseappdecision)
            Loop
            Return t_courseappdecisionList
        End Function

        ''' <summary>
        ''' This converts a DataTable to a List of type t_CourseAppDecision
        ''' </summary>
        ''' <param name="dt">DataTable to be converted</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_CourseAppDecision)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim t_courseappdecisionList As New List(Of t_CourseAppDecision)
            Dim dr As DataRow
            Dim i As Integer
            Dim _propertyInfoArr As PropertyInfo()
            Dim _t_courseappdecision As New t_CourseAppDecision
            _propertyInfoArr = _t_courseappdecision.GetType.GetProperties

            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                _t_courseappdecision = New t_CourseAppDecision
                For Each propertyInfo As PropertyInfo In _propertyInfoArr
                    If dr(propertyInfo.Name) Is DBNull.Value Then
                        propertyInfo.SetValue(_t_courseappdecision, Nothing, Nothing)
                    Else
                        propertyInfo.SetValue(_t_courseappdecision, dr(propertyInfo.Name), Nothing)
                    End If
                Next
                t_courseappdecisionList.Add(_t_courseappdecision)
            Next
            _propertyInfoArr = Nothing
            _t_courseappdecision = Nothing
            Return t_courseappdecisionList
        End Function

        ''' <summary>
        ''' This converts a List of type t_CourseAppDecision to a DataTable
        ''' </summary>
        ''' <param name="t_courseappdecisionList">List of t_CourseAppDecision to be converted</param>
        ''' <remarks>
        ''' <list type="bullet">
        ''' <listheader><b>Modification History:</b></listheader>
        ''' <item><b>Created:</b> Mar 22, 2010</item>
        ''' </list>
        ''' </remarks>
        Public Shared Function ToDataTable(ByVal t_courseappdecisionList As List(Of t_CourseAppDecision)) As DataTable
            If t_courseappdecisionList.Count = 0 Then
                Return Nothing
            End If

            Dim _propertyInfoArr As PropertyInfo() = t_courseappdecisionList(0).GetType.GetProperties
            Dim _dataTable As New DataTable
            Dim dr As DataRow
            Dim i As Integer = 0
            For Each propInfo As PropertyInfo In _propertyInfoArr
                If propInfo.PropertyType.IsGenericType Then
                    _dataTable.Columns.Add(New DataColumn(propInfo.Name, System.Type.GetType(propInfo.PropertyType.ToString.Substring(propInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    _dataTable.Columns.Add(New DataColumn(propInfo.Name, propInfo.PropertyType))
                End If
            Next
            i = 0
            While i < t_courseappdecisionList.Count
                Dim _t_courseappdecision As t_CourseAppDecision = t_courseappdecisionList(i)
                dr = _dataTable.NewRow()
                For Each propInfo As PropertyInfo In _propertyInfoArr
                    If propInfo.GetValue(_t_courseappdecision, Nothing) Is Nothing Then
                        dr(propInfo.Name) = DBNull.Value
                    Else
                        dr(propInfo.Name) = propInfo.GetValue(_t_courseappdecision, Nothing)
                    End If
                Next
                _dataTable.Rows.Add(dr)
                i = i + 1
            End While
            dr = Nothing
            _propertyInfoArr = Nothing
            Return _dataTable
        End Function

#End Region

    End Class

End Namespace
