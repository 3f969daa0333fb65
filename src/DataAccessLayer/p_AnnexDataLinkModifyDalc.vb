#Region "Using"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient

Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Class p_AnnexDataLinkModifyDalc
''' </summary>
Public Class p_AnnexDataLinkModifyDalc

#Region "Enterprise Library 4.1 - October 2008 Insert Method"

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to inserts a record into the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be added.</param>
    Public Shared Sub Insert(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify)
        Dim AnnexDataLinkId As Integer = Nothing
        Insert(p_annexdatalinkmodify, Nothing, String.Empty, AnnexDataLinkId)
    End Sub

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to inserts a record into the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be added.</param>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    Public Shared Sub Insert(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal connectionStringName As String)
        Dim AnnexDataLinkId As Integer = Nothing
        Insert(p_annexdatalinkmodify, Nothing, connectionStringName, AnnexDataLinkId)
    End Sub

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to inserts a record into the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be added.</param>
    Public Shared Sub Insert(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByRef AnnexDataLinkId As Integer)
        Insert(p_annexdatalinkmodify, Nothing, String.Empty, AnnexDataLinkId)
    End Sub

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to inserts a record into the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be added.</param>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    Public Shared Sub Insert(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal connectionStringName As String, ByRef AnnexDataLinkId As Integer)
        Insert(p_annexdatalinkmodify, Nothing, connectionStringName, AnnexDataLinkId)
    End Sub

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to inserts a record into the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be added.</param>
    ''' <param name="transaction">A valid Transaction object.</param>
    Public Shared Sub Insert(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal transaction As DbTransaction, ByRef AnnexDataLinkId As Integer)
        Insert(p_annexdatalinkmodify, transaction, String.Empty, AnnexDataLinkId)
    End Sub

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to inserts a record into the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be added.</param>
    ''' <param name="transaction">transaction</param>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    Public Shared Sub Insert(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim AnnexDataLinkId As Integer = Nothing
        Insert(p_annexdatalinkmodify, transaction, connectionStringName, AnnexDataLinkId)
    End Sub

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to inserts a record into the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be added.</param>
    ''' <param name="transaction">A valid Transaction object.</param>
    Public Shared Sub Insert(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal transaction As DbTransaction)
        Dim AnnexDataLinkId As Integer = Nothing
        Insert(p_annexdatalinkmodify, transaction, String.Empty, AnnexDataLinkId)
    End Sub

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to inserts a record into the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be added.</param>
    ''' <param name="transaction">transaction</param>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    Public Shared Sub Insert(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AnnexDataLinkId As Integer)
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlQuery As StringBuilder = New StringBuilder
        Dim paramValue As Object
        sqlQuery.Append("insert into p_AnnexDataLinkModify(")
        sqlQuery.Append("[ColHeadingId], [SchemeContributorId], [CoefficientItemId], [LinkColHeadingId], [LinkSchemeContributorId], [LinkCoefficientItemId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LasModifiedOn], [PeriodicColId], [LinkPeriodicColId]")
        sqlQuery.Append(") values( ")
        sqlQuery.Append(String.Format("{0}", database.BuildParameterName("ColHeadingId")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("SchemeContributorId")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("CoefficientItemId")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("LinkColHeadingId")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("LinkSchemeContributorId")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("LinkCoefficientItemId")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("CreatedBy")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("CreatedOn")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("LastModifiedBy")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("LasModifiedOn")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("PeriodicColId")))
        sqlQuery.Append(String.Format(", {0}", database.BuildParameterName("LinkPeriodicColId")))
        sqlQuery.Append(")")
        sqlQuery.Append(" select scope_identity()")
        dbCommand = database.GetSqlStringCommand(sqlQuery.ToString)

        If p_annexdatalinkmodify.ColHeadingId.HasValue Then
            paramValue = p_annexdatalinkmodify.ColHeadingId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("ColHeadingId"), DbType.Int32, paramValue)

        If p_annexdatalinkmodify.SchemeContributorId.HasValue Then
            paramValue = p_annexdatalinkmodify.SchemeContributorId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("SchemeContributorId"), DbType.Int32, paramValue)

        If p_annexdatalinkmodify.CoefficientItemId.HasValue Then
            paramValue = p_annexdatalinkmodify.CoefficientItemId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CoefficientItemId"), DbType.Int32, paramValue)

        If p_annexdatalinkmodify.LinkColHeadingId.HasValue Then
            paramValue = p_annexdatalinkmodify.LinkColHeadingId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LinkColHeadingId"), DbType.Int32, paramValue)

        If p_annexdatalinkmodify.LinkSchemeContributorId.HasValue Then
            paramValue = p_annexdatalinkmodify.LinkSchemeContributorId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LinkSchemeContributorId"), DbType.Int32, paramValue)

        If p_annexdatalinkmodify.LinkCoefficientItemId.HasValue Then
            paramValue = p_annexdatalinkmodify.LinkCoefficientItemId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LinkCoefficientItemId"), DbType.Int32, paramValue)

        If p_annexdatalinkmodify.CreatedBy.HasValue Then
            paramValue = p_annexdatalinkmodify.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If p_annexdatalinkmodify.CreatedOn.HasValue Then
            paramValue = p_annexdatalinkmodify.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If p_annexdatalinkmodify.LastModifiedBy.HasValue Then
            paramValue = p_annexdatalinkmodify.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If p_annexdatalinkmodify.LasModifiedOn.HasValue Then
            paramValue = p_annexdatalinkmodify.LasModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LasModifiedOn"), DbType.DateTime, paramValue)

        If p_annexdatalinkmodify.PeriodicColId.HasValue Then
            paramValue = p_annexdatalinkmodify.PeriodicColId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("PeriodicColId"), DbType.Int32, paramValue)

        If p_annexdatalinkmodify.LinkPeriodicColId.HasValue Then
            paramValue = p_annexdatalinkmodify.LinkPeriodicColId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LinkPeriodicColId"), DbType.Int32, paramValue)

        Try
            If transaction Is Nothing Then
                AnnexDataLinkId = database.ExecuteScalar(dbCommand)
            Else
                AnnexDataLinkId = database.ExecuteScalar(dbCommand, transaction)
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

#Region "Enterprise Library 4.1 - October 2008 Update Method"

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to updates a record in the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be updated.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Update(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify) As Integer
        Return Update(p_annexdatalinkmodify, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to updates a record in the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be updated.</param>
    ''' <param name="transaction">A valid Transaction object.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Update(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal transaction As DbTransaction) As Integer
        Return Update(p_annexdatalinkmodify, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to updates a record in the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be updated.</param>
    ''' <param name="transaction">transaction</param>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Update(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(p_annexdatalinkmodify, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to updates a record in the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be updated.</param>
    ''' <param name="criteria">The criteria to be appended on the update sql statement to the p_AnnexDataLinkModify table.</param>    
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Update(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal criteria As String) As Integer
        Return Update(p_annexdatalinkmodify, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to updates a record in the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be updated.</param>
    ''' <param name="criteria">The criteria to be appended on the update sql statement to the p_AnnexDataLinkModify table.</param>    
    ''' <param name="connectionStringName">The connectionStringName.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Update(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(p_annexdatalinkmodify, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to updates a record in the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be updated.</param>
    ''' <param name="criteria">The criteria to be appended on the update sql statement to the p_AnnexDataLinkModify table.</param>    
    ''' <param name="transaction">A valid Transaction object.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Update(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(p_annexdatalinkmodify, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to updates a record in the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be updated.</param>
    ''' <param name="criteria">The criteria to be appended on the update sql statement to the p_AnnexDataLinkModify table.</param>    
    ''' <param name="transaction">transaction</param>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Update(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlQuery As StringBuilder = New StringBuilder

        If p_annexdatalinkmodify.ColHeadingId Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("ColHeadingId = {0}", database.BuildParameterName("ColHeadingId"))
        End If

        If p_annexdatalinkmodify.SchemeContributorId Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("SchemeContributorId = {0}", database.BuildParameterName("SchemeContributorId"))
        End If

        If p_annexdatalinkmodify.CoefficientItemId Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CoefficientItemId = {0}", database.BuildParameterName("CoefficientItemId"))
        End If

        If p_annexdatalinkmodify.LinkColHeadingId Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LinkColHeadingId = {0}", database.BuildParameterName("LinkColHeadingId"))
        End If

        If p_annexdatalinkmodify.LinkSchemeContributorId Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LinkSchemeContributorId = {0}", database.BuildParameterName("LinkSchemeContributorId"))
        End If

        If p_annexdatalinkmodify.LinkCoefficientItemId Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LinkCoefficientItemId = {0}", database.BuildParameterName("LinkCoefficientItemId"))
        End If

        If p_annexdatalinkmodify.CreatedBy Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If

        If p_annexdatalinkmodify.CreatedOn Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If

        If p_annexdatalinkmodify.LastModifiedBy Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
        End If

        If p_annexdatalinkmodify.LasModifiedOn Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LasModifiedOn = {0}", database.BuildParameterName("LasModifiedOn"))
        End If

        If p_annexdatalinkmodify.PeriodicColId Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("PeriodicColId = {0}", database.BuildParameterName("PeriodicColId"))
        End If

        If p_annexdatalinkmodify.LinkPeriodicColId Is Nothing Then
        Else
            If (Not String.IsNullOrEmpty(sqlQuery.ToString)) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LinkPeriodicColId = {0}", database.BuildParameterName("LinkPeriodicColId"))
        End If

        If sqlQuery.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  AnnexDataLinkId = {0}", database.BuildParameterName("AnnexDataLinkId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        sqlQuery.Insert(0, "update p_AnnexDataLinkModify set ")

        dbCommand = database.GetSqlStringCommand(sqlQuery.ToString())

        If p_annexdatalinkmodify.ColHeadingId Is Nothing Then
        Else
            If p_annexdatalinkmodify.ColHeadingId.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("ColHeadingId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("ColHeadingId"), DbType.Int32, p_annexdatalinkmodify.ColHeadingId)
            End If
        End If

        If p_annexdatalinkmodify.SchemeContributorId Is Nothing Then
        Else
            If p_annexdatalinkmodify.SchemeContributorId.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("SchemeContributorId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("SchemeContributorId"), DbType.Int32, p_annexdatalinkmodify.SchemeContributorId)
            End If
        End If

        If p_annexdatalinkmodify.CoefficientItemId Is Nothing Then
        Else
            If p_annexdatalinkmodify.CoefficientItemId.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CoefficientItemId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CoefficientItemId"), DbType.Int32, p_annexdatalinkmodify.CoefficientItemId)
            End If
        End If

        If p_annexdatalinkmodify.LinkColHeadingId Is Nothing Then
        Else
            If p_annexdatalinkmodify.LinkColHeadingId.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LinkColHeadingId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LinkColHeadingId"), DbType.Int32, p_annexdatalinkmodify.LinkColHeadingId)
            End If
        End If

        If p_annexdatalinkmodify.LinkSchemeContributorId Is Nothing Then
        Else
            If p_annexdatalinkmodify.LinkSchemeContributorId.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LinkSchemeContributorId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LinkSchemeContributorId"), DbType.Int32, p_annexdatalinkmodify.LinkSchemeContributorId)
            End If
        End If

        If p_annexdatalinkmodify.LinkCoefficientItemId Is Nothing Then
        Else
            If p_annexdatalinkmodify.LinkCoefficientItemId.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LinkCoefficientItemId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LinkCoefficientItemId"), DbType.Int32, p_annexdatalinkmodify.LinkCoefficientItemId)
            End If
        End If

        If p_annexdatalinkmodify.CreatedBy Is Nothing Then
        Else
            If p_annexdatalinkmodify.CreatedBy.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, p_annexdatalinkmodify.CreatedBy)
            End If
        End If

        If p_annexdatalinkmodify.CreatedOn Is Nothing Then
        Else
            If p_annexdatalinkmodify.CreatedOn.Value = Nothing Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_annexdatalinkmodify.CreatedOn)
            End If
        End If

        If p_annexdatalinkmodify.LastModifiedBy Is Nothing Then
        Else
            If p_annexdatalinkmodify.LastModifiedBy.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_annexdatalinkmodify.LastModifiedBy)
            End If
        End If

        If p_annexdatalinkmodify.LasModifiedOn Is Nothing Then
        Else
            If p_annexdatalinkmodify.LasModifiedOn.Value = Nothing Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LasModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LasModifiedOn"), DbType.DateTime, p_annexdatalinkmodify.LasModifiedOn)
            End If
        End If

        If p_annexdatalinkmodify.PeriodicColId Is Nothing Then
        Else
            If p_annexdatalinkmodify.PeriodicColId.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("PeriodicColId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("PeriodicColId"), DbType.Int32, p_annexdatalinkmodify.PeriodicColId)
            End If
        End If

        If p_annexdatalinkmodify.LinkPeriodicColId Is Nothing Then
        Else
            If p_annexdatalinkmodify.LinkPeriodicColId.Value = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LinkPeriodicColId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LinkPeriodicColId"), DbType.Int32, p_annexdatalinkmodify.LinkPeriodicColId)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("AnnexDataLinkId"), DbType.Int32, p_annexdatalinkmodify.AnnexDataLinkId)
        End If

        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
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

#Region "Enterprise Library 4.1 - October 2008 Delete Method"

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to deletes a record from the p_AnnexDataLinkModify table by its primary key.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be deleted.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Delete(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify) As Integer
        Return Delete(p_annexdatalinkmodify, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to deletes a record from the p_AnnexDataLinkModify table by its primary key.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be deleted.</param>
    ''' <param name="transaction">A valid Transaction object.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Delete(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal transaction As DbTransaction) As Integer
        Return Delete(p_annexdatalinkmodify, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to deletes a record from the p_AnnexDataLinkModify table by its primary key.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be deleted.</param>
    ''' <param name="transaction">transaction</param>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Delete(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(p_annexdatalinkmodify, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to deletes records from the p_AnnexDataLinkModify table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria for the delete operation to the p_AnnexDataLinkModify table.</param>   
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to deletes records from the p_AnnexDataLinkModify table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria for the delete operation to the p_AnnexDataLinkModify table.</param>   
    ''' <param name="connectionStringName">The connectionStringName.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to deletes records from the p_AnnexDataLinkModify table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria for the delete operation to the p_AnnexDataLinkModify table.</param>   
    ''' <param name="transaction">A valid Transaction object.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to deletes records from the p_AnnexDataLinkModify table by primary key or by criteria.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodify">The p_annexdatalinkmodify object holds information to be deleted.</param>
    ''' <param name="criteria">The criteria for the delete operation to the p_AnnexDataLinkModify table.</param>   
    ''' <param name="transaction">transaction</param>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    ''' <returns>Returns number of rows effected.</returns>    
    Public Shared Function Delete(ByVal p_annexdatalinkmodify As p_AnnexDataLinkModify, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlQuery As StringBuilder = New StringBuilder
        sqlQuery.AppendFormat("delete from p_AnnexDataLinkModify")

        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where AnnexDataLinkId =  {0}", database.BuildParameterName("AnnexDataLinkId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = database.GetSqlStringCommand(sqlQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("AnnexDataLinkId"), DbType.Int32, p_annexdatalinkmodify.AnnexDataLinkId)
        End If

        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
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

#Region "Enterprise Library 4.1 - October 2008 Retrieve Methods"

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to selects records from the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    ''' <returns>Returns a list of p_annexdatalinkmodify objects filled with the data taken from the p_AnnexDataLinkModify table.</returns>        
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_AnnexDataLinkModify)
        Dim sql As String = "select * from p_AnnexDataLinkModify"
        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql + " where " & criteria
        End If

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim databaseReader As DbDataReader = Nothing
        Try
            databaseReader = database.ExecuteReader(CommandType.Text, sql)
            Return BuildList(databaseReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (databaseReader IsNot Nothing) AndAlso (Not databaseReader.IsClosed) Then
                databaseReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to selects all records from the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <returns>Returns a list of p_annexdatalinkmodify objects filled with the data taken from the p_AnnexDataLinkModify table.</returns>        
    Public Shared Function Retrieve() As List(Of p_AnnexDataLinkModify)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to selects records from the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    ''' <returns>Returns a list of p_annexdatalinkmodify objects filled with the data taken from the p_AnnexDataLinkModify table.</returns>        
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_AnnexDataLinkModify)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to selects a single record from the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <param name="connectionStringName">The connectionStringName.</param>
    ''' <returns>Returns a p_annexdatalinkmodify object filled with the data taken from the p_AnnexDataLinkModify table.</returns>        
    Public Shared Function RetrieveByKey(ByVal annexdatalinkid As Int32, ByVal connectionStringName As String) As p_AnnexDataLinkModify
        Dim p_annexdatalinkmodifyList As List(Of p_AnnexDataLinkModify) = Retrieve(String.Format("AnnexDataLinkId = {0}", _
                                                                                                annexdatalinkid), _
                                                                                  connectionStringName)
        If p_annexdatalinkmodifyList.Count = 0 Then
            Return Nothing
        Else
            Return p_annexdatalinkmodifyList(0)
        End If
    End Function

    ''' <summary>
    ''' This method uses Enterprise Library 4.1 - October 2008 to selects a single record from the p_AnnexDataLinkModify table.
    ''' </summary>
    ''' <returns>Returns a p_annexdatalinkmodify object filled with the data taken from the p_AnnexDataLinkModify table.</returns>        
    Public Shared Function RetrieveByKey(ByVal annexdatalinkid As Int32) As p_AnnexDataLinkModify
        Return RetrieveByKey(annexdatalinkid, String.Empty)
    End Function

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_AnnexDataLinkModify)
        Dim p_annexdatalinkmodifyList As List(Of p_AnnexDataLinkModify) = New List(Of p_AnnexDataLinkModify)
        Dim p_annexdatalinkmodify As p_AnnexDataLinkModify

        While dataReader.Read
            p_annexdatalinkmodify = New p_AnnexDataLinkModify
            If Not IsDBNull(dataReader("AnnexDataLinkId")) Then p_annexdatalinkmodify.AnnexDataLinkId = dataReader("AnnexDataLinkId")
            If Not IsDBNull(dataReader("ColHeadingId")) Then p_annexdatalinkmodify.ColHeadingId = dataReader("ColHeadingId")
            If Not IsDBNull(dataReader("SchemeContributorId")) Then p_annexdatalinkmodify.SchemeContributorId = dataReader("SchemeContributorId")
            If Not IsDBNull(dataReader("CoefficientItemId")) Then p_annexdatalinkmodify.CoefficientItemId = dataReader("CoefficientItemId")
            If Not IsDBNull(dataReader("LinkColHeadingId")) Then p_annexdatalinkmodify.LinkColHeadingId = dataReader("LinkColHeadingId")
            If Not IsDBNull(dataReader("LinkSchemeContributorId")) Then p_annexdatalinkmodify.LinkSchemeContributorId = dataReader("LinkSchemeContributorId")
            If Not IsDBNull(dataReader("LinkCoefficientItemId")) Then p_annexdatalinkmodify.LinkCoefficientItemId = dataReader("LinkCoefficientItemId")
            If Not IsDBNull(dataReader("CreatedBy")) Then p_annexdatalinkmodify.CreatedBy = dataReader("CreatedBy")
            If Not IsDBNull(dataReader("CreatedOn")) Then p_annexdatalinkmodify.CreatedOn = dataReader("CreatedOn")
            If Not IsDBNull(dataReader("LastModifiedBy")) Then p_annexdatalinkmodify.LastModifiedBy = dataReader("LastModifiedBy")
            If Not IsDBNull(dataReader("LasModifiedOn")) Then p_annexdatalinkmodify.LasModifiedOn = dataReader("LasModifiedOn")
            If Not IsDBNull(dataReader("PeriodicColId")) Then p_annexdatalinkmodify.PeriodicColId = dataReader("PeriodicColId")
            If Not IsDBNull(dataReader("LinkPeriodicColId")) Then p_annexdatalinkmodify.LinkPeriodicColId = dataReader("LinkPeriodicColId")


            p_annexdatalinkmodifyList.Add(p_annexdatalinkmodify)
        End While

        Return p_annexdatalinkmodifyList
    End Function

    ''' <summary>
    ''' This method converts the rows of a DataTable to p_AnnexDataLinkModify objects.
    ''' </summary>
    ''' <param name="dt">The dt.</param>
    ''' <returns>Returns a p_annexdatalinkmodifyList filled with the data taken from the DataTable.</returns>    
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_AnnexDataLinkModify)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim p_annexdatalinkmodifyList As List(Of p_AnnexDataLinkModify) = Nothing
        Dim dataRow As DataRow
        Dim p_annexdatalinkmodify As p_AnnexDataLinkModify = New p_AnnexDataLinkModify
        Dim properties As PropertyInfo() = p_annexdatalinkmodify.GetType().GetProperties()
        Dim pInfo As PropertyInfo

        p_annexdatalinkmodifyList = New List(Of p_AnnexDataLinkModify)()

        For i As Integer = 0 To dt.Rows.Count - 1
            dataRow = dt.Rows(i)
            p_annexdatalinkmodify = New p_AnnexDataLinkModify
            For Each pInfo In properties
                If dataRow(pInfo.Name) Is DBNull.Value Then
                    pInfo.SetValue(p_annexdatalinkmodify, Nothing, Nothing)
                Else
                    pInfo.SetValue(p_annexdatalinkmodify, dataRow(pInfo.Name), Nothing)
                End If
            Next

            p_annexdatalinkmodifyList.Add(p_annexdatalinkmodify)
        Next

        p_annexdatalinkmodify = Nothing
        properties = Nothing

        Return p_annexdatalinkmodifyList
    End Function

    ''' <summary>
    ''' This method builds a DataTable from a list of p_AnnexDataLinkModify objects.
    ''' </summary>
    ''' <param name="p_annexdatalinkmodifyList">The p_annexdatalinkmodifyList.</param>
    ''' <returns>Returns a DataTable filled with the data taken from the p_annexdatalinkmodifyList.</returns>        
    Public Shared Function ToDataTable(ByVal p_annexdatalinkmodifyList As List(Of p_AnnexDataLinkModify)) As DataTable
        If p_annexdatalinkmodifyList.Count = 0 Then
            Return Nothing
        End If

        Dim dataTable As DataTable = Nothing
        Dim dataRow As DataRow
        Dim p_annexdatalinkmodify As p_AnnexDataLinkModify = Nothing
        Dim properties As PropertyInfo() = p_annexdatalinkmodifyList(0).GetType().GetProperties()

        dataTable = New DataTable()
        Dim i As Integer
        For i = 0 To properties.Length - 1
            Dim [property] As PropertyInfo = properties(i)
            If [property].PropertyType.IsGenericType Then
                dataTable.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next

        For i = 0 To p_annexdatalinkmodifyList.Count - 1
            p_annexdatalinkmodify = p_annexdatalinkmodifyList(i)
            dataRow = dataTable.NewRow

            For Each [property] As PropertyInfo In properties
                If [property].GetValue(p_annexdatalinkmodify, Nothing) Is Nothing Then
                    dataRow([property].Name) = DBNull.Value
                Else
                    dataRow([property].Name) = [property].GetValue(p_annexdatalinkmodify, Nothing)
                End If
            Next

            dataTable.Rows.Add(dataRow)
        Next

        dataRow = Nothing
        properties = Nothing

        Return dataTable
    End Function

#End Region

End Class
End Namespace
