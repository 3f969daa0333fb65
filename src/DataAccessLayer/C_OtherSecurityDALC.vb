Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Collections
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class c_OtherSecurityDalc

#Region "Insert Functions"

    ''' <summary>
    ''' This method inserts a record into the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be inserted.</param>
    Public Shared Sub Insert(c_othersecurity As c_OtherSecurity)

        Dim OtherSecurityDetailsId As Int32 = 0

        Insert(c_othersecurity, Nothing, String.Empty, OtherSecurityDetailsId)

    End Sub


    ''' <summary>
    ''' This method inserts a record into the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be inserted.</param>
    ''' <param name="connectionStringName">Name of the connectionstring to be used to connect to the database.</param>
    Public Shared Sub Insert(c_othersecurity As c_OtherSecurity, connectionStringName As String)

        Dim OtherSecurityDetailsId As Int32 = 0

        Insert(c_othersecurity, Nothing, connectionStringName, OtherSecurityDetailsId)

    End Sub


    ''' <summary>
    ''' This method inserts a record into the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be inserted.</param>
    ''' <param name="OtherSecurityDetailsId">Output parameter. primary key.</param>
    Public Shared Sub Insert(c_othersecurity As c_OtherSecurity, ByRef OtherSecurityDetailsId As Int32)

        Insert(c_othersecurity, Nothing, String.Empty, OtherSecurityDetailsId)

    End Sub


    ''' <summary>
    ''' This method inserts a record into the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be inserted.</param>
    ''' <param name="connectionStringName">Name of the connectionstring to be used to connect to the database.</param>
    ''' <param name="OtherSecurityDetailsId">Output parameter. primary key.</param>
    Public Shared Sub Insert(c_othersecurity As c_OtherSecurity, connectionStringName As String, ByRef OtherSecurityDetailsId As Int32)

        Insert(c_othersecurity, Nothing, connectionStringName, OtherSecurityDetailsId)

    End Sub


    ''' <summary>
    ''' This method inserts a record into the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be inserted.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/> (optional)</param>
    ''' <param name="OtherSecurityDetailsId">Output parameter. primary key.</param> 
    Public Shared Sub Insert(c_othersecurity As c_OtherSecurity, transaction As DbTransaction, ByRef OtherSecurityDetailsId As Int32)

        Insert(c_othersecurity, transaction, String.Empty, OtherSecurityDetailsId)

    End Sub


    ''' <summary>
    ''' This method inserts a record into the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be inserted.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/> (optional)</param>
    ''' <param name="connectionStringName">Name of the connectionstring to be used to connect to the database.</param>
    Public Shared Sub Insert(c_othersecurity As c_OtherSecurity, transaction As DbTransaction, connectionStringName As String)

        Dim OtherSecurityDetailsId As Int32 = 0

        Insert(c_othersecurity, transaction, connectionStringName, OtherSecurityDetailsId)

    End Sub


    ''' <summary>
    ''' This method inserts a record into the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be inserted.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/> (optional)</param>
    Public Shared Sub Insert(c_othersecurity As c_OtherSecurity, transaction As DbTransaction)

        Dim OtherSecurityDetailsId As Int32 = 0

        Insert(c_othersecurity, transaction, String.Empty, OtherSecurityDetailsId)

    End Sub


    ''' <summary>
    ''' This method inserts a record into the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be inserted.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/></param>
    ''' <param name="connectionStringName">Name of the connectionstring to be used to connect to the database.</param>
    ''' <param name="OtherSecurityDetailsId">Output parameter. primary key.</param>
    Public Shared Sub Insert(c_othersecurity As c_OtherSecurity, transaction As DbTransaction, connectionStringName As String, ByRef OtherSecurityDetailsId As Int32)

        Dim genericParam As Object
        Dim GenericDatabase As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            GenericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            GenericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = Nothing
        Dim queryStringBuilder As StringBuilder = New StringBuilder()

        queryStringBuilder.Append("insert into c_OtherSecurity(")
        queryStringBuilder.Append("[AccountId], [Description], [Amount], [ValidUpto], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [DeclarationDate], [SecurityTypeId], [Remarks], [InFavourOf], [AuthorityName]")
        queryStringBuilder.Append(") values( ")
        queryStringBuilder.AppendFormat("{0}", GenericDatabase.BuildParameterName("AccountId"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("Description"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("Amount"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("ValidUpto"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("CreatedBy"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("CreatedOn"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("LastModifiedBy"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("LastModifiedOn"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("DeclarationDate"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("SecurityTypeId"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("Remarks"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("InFavourOf"))
        queryStringBuilder.AppendFormat(",{0}", GenericDatabase.BuildParameterName("AuthorityName"))
        queryStringBuilder.Append(")")
        queryStringBuilder.Append(" select scope_identity()")

        cmd = GenericDatabase.GetSqlStringCommand(queryStringBuilder.ToString())

        If c_othersecurity.AccountId IsNot Nothing Then
            genericParam = c_othersecurity.AccountId
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("AccountId"), DbType.Int32, genericParam)

        If c_othersecurity.Description IsNot Nothing Then
            genericParam = c_othersecurity.Description
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("Description"), DbType.String, genericParam)

        If c_othersecurity.Amount IsNot Nothing Then
            genericParam = c_othersecurity.Amount
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("Amount"), DbType.Decimal, genericParam)

        If c_othersecurity.ValidUpto IsNot Nothing AndAlso c_othersecurity.ValidUpto.Value <> DateTime.MinValue Then
            genericParam = c_othersecurity.ValidUpto
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("ValidUpto"), DbType.DateTime, genericParam)

        If c_othersecurity.CreatedBy IsNot Nothing Then
            genericParam = c_othersecurity.CreatedBy
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, genericParam)

        If c_othersecurity.CreatedOn IsNot Nothing AndAlso c_othersecurity.CreatedOn.Value <> DateTime.MinValue Then
            genericParam = c_othersecurity.CreatedOn
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, genericParam)

        If c_othersecurity.LastModifiedBy IsNot Nothing Then
            genericParam = c_othersecurity.LastModifiedBy
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, genericParam)

        If c_othersecurity.LastModifiedOn IsNot Nothing AndAlso c_othersecurity.LastModifiedOn.Value <> DateTime.MinValue Then
            genericParam = c_othersecurity.LastModifiedOn
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, genericParam)

        If c_othersecurity.DeclarationDate IsNot Nothing AndAlso c_othersecurity.DeclarationDate.Value <> DateTime.MinValue Then
            genericParam = c_othersecurity.DeclarationDate
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("DeclarationDate"), DbType.DateTime, genericParam)

        If c_othersecurity.SecurityTypeId IsNot Nothing Then
            genericParam = c_othersecurity.SecurityTypeId
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("SecurityTypeId"), DbType.Int32, genericParam)

        If c_othersecurity.Remarks IsNot Nothing Then
            genericParam = c_othersecurity.Remarks
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("Remarks"), DbType.String, genericParam)

        If c_othersecurity.InFavourOf IsNot Nothing Then
            genericParam = c_othersecurity.InFavourOf
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("InFavourOf"), DbType.String, genericParam)

        If c_othersecurity.AuthorityName IsNot Nothing Then
            genericParam = c_othersecurity.AuthorityName
        Else
            genericParam = DBNull.Value
        End If
        GenericDatabase.AddInParameter(cmd, GenericDatabase.BuildParameterName("AuthorityName"), DbType.String, genericParam)



        Try

            If transaction Is Nothing Then
                OtherSecurityDetailsId = GenericDatabase.ExecuteScalar(cmd)
            Else
                OtherSecurityDetailsId = GenericDatabase.ExecuteScalar(cmd, transaction)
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
    End Sub

#End Region

#Region "Update Functions"

    ''' <summary>
    ''' This method updates a record in the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be updated.</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Update(c_othersecurity As c_OtherSecurity) As Int32

        Return Update(c_othersecurity, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)

    End Function


    ''' <summary>
    ''' This method updates a record in the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be updated.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/> (optional)</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Update(c_othersecurity As c_OtherSecurity, transaction As DbTransaction) As Int32

        Return Update(c_othersecurity, Nothing, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' This method updates a record in the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be updated.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/> (optional)</param>
    ''' <param name="connectionStringName">Name of the connectionstring to be used to connect to the database.</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Update(c_othersecurity As c_OtherSecurity, transaction As DbTransaction, connectionStringName As String) As Int32

        Return Update(c_othersecurity, Nothing, transaction, connectionStringName)

    End Function


    ''' <summary>
    ''' This method updates a record in the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be updated.</param>
    ''' <param name="criteria">The criteria to be used to update  record in the c_OtherSecurity table.</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Update(c_othersecurity As c_OtherSecurity, criteria As String) As Int32

        Return Update(c_othersecurity, criteria, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' This method updates a record in the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be updated.</param>
    ''' <param name="criteria">The criteria to be used to update  record in the c_OtherSecurity table.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used to connect to database.</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Update(c_othersecurity As c_OtherSecurity, criteria As String, connectionStringName As String) As Int32

        Return Update(c_othersecurity, criteria, Nothing, connectionStringName)

    End Function


    ''' <summary>
    ''' This method updates a record in the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be updated.</param>
    ''' <param name="criteria">The criteria to be used to update  record in the c_OtherSecurity table.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/></param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Update(c_othersecurity As c_OtherSecurity, criteria As String, transaction As DbTransaction) As Int32

        Return Update(c_othersecurity, criteria, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' This method updates a record in the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity">An instance of <see cref="c_OtherSecurity"/> that needs to be updated.</param>
    ''' <param name="criteria">The criteria to be used to update  record in the c_OtherSecurity table.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used to connect to database.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/></param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Update(c_othersecurity As c_OtherSecurity, criteria As String, transaction As DbTransaction, connectionStringName As String) As Int32
        Dim genericDatabase As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = Nothing
        Dim queryStringBuilder As StringBuilder = New StringBuilder()

        If c_othersecurity.AccountId IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("AccountId = {0}", genericDatabase.BuildParameterName("AccountId"))

        End If

        If c_othersecurity.Description IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("Description = {0}", genericDatabase.BuildParameterName("Description"))

        End If

        If c_othersecurity.Amount IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("Amount = {0}", genericDatabase.BuildParameterName("Amount"))

        End If

        If c_othersecurity.ValidUpto IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("ValidUpto = {0}", genericDatabase.BuildParameterName("ValidUpto"))

        End If

        If c_othersecurity.CreatedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("CreatedBy = {0}", genericDatabase.BuildParameterName("CreatedBy"))

        End If

        If c_othersecurity.CreatedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("CreatedOn = {0}", genericDatabase.BuildParameterName("CreatedOn"))

        End If

        If c_othersecurity.LastModifiedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("LastModifiedBy = {0}", genericDatabase.BuildParameterName("LastModifiedBy"))

        End If

        If c_othersecurity.LastModifiedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("LastModifiedOn = {0}", genericDatabase.BuildParameterName("LastModifiedOn"))

        End If

        If c_othersecurity.DeclarationDate IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("DeclarationDate = {0}", genericDatabase.BuildParameterName("DeclarationDate"))

        End If

        If c_othersecurity.SecurityTypeId IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("SecurityTypeId = {0}", genericDatabase.BuildParameterName("SecurityTypeId"))

        End If

        If c_othersecurity.Remarks IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("Remarks = {0}", genericDatabase.BuildParameterName("Remarks"))

        End If

        If c_othersecurity.InFavourOf IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("InFavourOf = {0}", genericDatabase.BuildParameterName("InFavourOf"))

        End If

        If c_othersecurity.AuthorityName IsNot Nothing Then

            If Not String.IsNullOrEmpty(queryStringBuilder.ToString()) Then
                queryStringBuilder.Append(", ")
            End If
            queryStringBuilder.AppendFormat("AuthorityName = {0}", genericDatabase.BuildParameterName("AuthorityName"))

        End If

        If queryStringBuilder.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            queryStringBuilder.AppendFormat("  where  OtherSecurityDetailsId = {0}", genericDatabase.BuildParameterName("OtherSecurityDetailsId"))

        Else
            queryStringBuilder.AppendFormat(" where {0}", criteria)
        End If
        queryStringBuilder.Insert(0, "update c_OtherSecurity set ")

        cmd = genericDatabase.GetSqlStringCommand(queryStringBuilder.ToString())

        If c_othersecurity.AccountId IsNot Nothing Then

            If c_othersecurity.AccountId = Int32.MinValue Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("AccountId"), DbType.Int32, c_othersecurity.AccountId)
            End If

        End If

        If c_othersecurity.Description IsNot Nothing Then

            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Description"), DbType.String, c_othersecurity.Description)

        End If

        If c_othersecurity.Amount IsNot Nothing Then

            If c_othersecurity.Amount = Decimal.MinValue Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Amount"), DbType.Decimal, c_othersecurity.Amount)
            End If

        End If

        If c_othersecurity.ValidUpto IsNot Nothing Then

            If c_othersecurity.ValidUpto = DateTime.MinValue Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("ValidUpto"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("ValidUpto"), DbType.DateTime, c_othersecurity.ValidUpto)
            End If

        End If

        If c_othersecurity.CreatedBy IsNot Nothing Then

            If c_othersecurity.CreatedBy = Int32.MinValue Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, c_othersecurity.CreatedBy)
            End If

        End If

        If c_othersecurity.CreatedOn IsNot Nothing Then

            If c_othersecurity.CreatedOn = DateTime.MinValue Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, c_othersecurity.CreatedOn)
            End If

        End If

        If c_othersecurity.LastModifiedBy IsNot Nothing Then

            If c_othersecurity.LastModifiedBy = Int32.MinValue Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, c_othersecurity.LastModifiedBy)
            End If

        End If

        If c_othersecurity.LastModifiedOn IsNot Nothing Then

            If c_othersecurity.LastModifiedOn = DateTime.MinValue Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_othersecurity.LastModifiedOn)
            End If

        End If

        If c_othersecurity.DeclarationDate IsNot Nothing Then

            If c_othersecurity.DeclarationDate = DateTime.MinValue Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DeclarationDate"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DeclarationDate"), DbType.DateTime, c_othersecurity.DeclarationDate)
            End If

        End If

        If c_othersecurity.SecurityTypeId IsNot Nothing Then

            If c_othersecurity.SecurityTypeId = Int32.MinValue Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("SecurityTypeId"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("SecurityTypeId"), DbType.Int32, c_othersecurity.SecurityTypeId)
            End If

        End If

        If c_othersecurity.Remarks IsNot Nothing Then

            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Remarks"), DbType.String, c_othersecurity.Remarks)

        End If

        If c_othersecurity.InFavourOf IsNot Nothing Then

            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("InFavourOf"), DbType.String, c_othersecurity.InFavourOf)

        End If

        If c_othersecurity.AuthorityName IsNot Nothing Then

            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("AuthorityName"), DbType.String, c_othersecurity.AuthorityName)

        End If


        If String.IsNullOrEmpty(criteria) Then
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("OtherSecurityDetailsId"), DbType.Int32, c_othersecurity.OtherSecurityDetailsId)

        End If

        Try

            If transaction Is Nothing Then
                Return genericDatabase.ExecuteNonQuery(cmd)
            Else
                Return genericDatabase.ExecuteNonQuery(cmd, transaction)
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

#Region "Delete Functions"

    ''' <summary>
    ''' This method deletes a record from the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity"> An instance of <see cref="c_OtherSecurity"/> that needs to be deleted.</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Delete(c_othersecurity As c_OtherSecurity) As Int32

        Return Delete(c_othersecurity, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)

    End Function


    ''' <summary>
    ''' This method deletes a record from the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity"> An instance of <see cref="c_OtherSecurity"/> that needs to be deleted.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/> (optional)</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Delete(c_othersecurity As c_OtherSecurity, transaction As DbTransaction) As Int32

        Return Delete(c_othersecurity, Nothing, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' This method deletes a record from the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="c_othersecurity"> An instance of <see cref="c_OtherSecurity"/> that needs to be deleted.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/> (optional)</param>
    ''' <param name="connectionStringName">Name of the connection string to be used to connect to database.</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Delete(c_othersecurity As c_OtherSecurity, transaction As DbTransaction, connectionStringName As String) As Int32

        Return Delete(c_othersecurity, Nothing, transaction, connectionStringName)

    End Function


    ''' <summary>
    ''' This method deletes records from the c_OtherSecurity table according to the specified criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria to be used to delete records in the c_OtherSecurity table.</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Delete(criteria As String) As Int32

        Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), String.Empty)

    End Function


    ''' <summary>
    ''' This method deletes records from the c_OtherSecurity table according to the specified criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria to be used to delete records in the c_OtherSecurity table.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used to connect to database.</param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Delete(criteria As String, connectionStringName As String) As Int32

        Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)

    End Function


    ''' <summary>
    ''' This method deletes records from the c_OtherSecurity table according to the specified criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria to be used to delete records in the c_OtherSecurity table.</param>
    ''' <param name="transaction">An instance of <see cref="DbTransaction"/></param>
    ''' <returns>A Int32 indidicating the number of rows affected by the query.</returns>
    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Int32

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function


    Public Shared Function Delete(c_othersecurity As c_OtherSecurity, criteria As String, transaction As DbTransaction, connectionStringName As String) As Int32
        Dim genericDatabase As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = Nothing
        Dim queryStringBuilder As StringBuilder = New StringBuilder()

        queryStringBuilder.AppendFormat("delete from c_OtherSecurity")

        If String.IsNullOrEmpty(criteria) Then
            queryStringBuilder.AppendFormat(" where OtherSecurityDetailsId =  {0}", genericDatabase.BuildParameterName("OtherSecurityDetailsId"))

        Else
            queryStringBuilder.AppendFormat(" where {0}", criteria)
        End If

        cmd = genericDatabase.GetSqlStringCommand(queryStringBuilder.ToString())

        If String.IsNullOrEmpty(criteria) Then
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("OtherSecurityDetailsId"), DbType.Int32, c_othersecurity.OtherSecurityDetailsId)

        End If


        Try

            If transaction Is Nothing Then
                Return genericDatabase.ExecuteNonQuery(cmd)
            Else
                Return genericDatabase.ExecuteNonQuery(cmd, transaction)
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

#Region "Select Functions"

    ''' <summary>
    ''' This method selects records from the c_OtherSecurity table according to the specified criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria to be used to select records in the c_OtherSecurity table.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used to connect to database.</param>
    ''' <returns><see cref="List(Of c_OtherSecurity)"/></returns>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of c_OtherSecurity)

        ' Create an instance of the concrete database class through the Enterprise Library
        ' DatabaseFactory class.
        ' If you wish to specify a different connectionstring, pass in the connectionStringName
        ' parameter.

        Dim querystring As String = "select * from c_OtherSecurity"
        If Not String.IsNullOrEmpty(criteria) Then
            querystring += " where " + criteria
        End If
        Dim GenericDatabase As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            GenericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            GenericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing

        Try
            dataReader = GenericDatabase.ExecuteReader(CommandType.Text, querystring)

            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex


        Finally

            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' This method selects all records from the c_OtherSecurity table.
    ''' </summary>
    ''' <returns><see cref="List(Of c_OtherSecurity)"/></returns>
    Public Shared Function Retrieve() As List(Of c_OtherSecurity)

        Return Retrieve(String.Empty, String.Empty)

    End Function


    ''' <summary>
    ''' This method selects records from the c_OtherSecurity table according to the specified criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria to be used to select records in the c_OtherSecurity table.</param>
    ''' <returns><see cref="List(Of c_OtherSecurity)"/></returns>
    Public Shared Function Retrieve(criteria As String) As List(Of c_OtherSecurity)

        Return Retrieve(criteria, String.Empty)

    End Function


    ''' <summary>
    ''' This method selects a single record from the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="othersecuritydetailsid">Primary key.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used to connect to database.</param>
    ''' <returns><see cref="c_OtherSecurity"/></returns>
    Public Shared Function RetrieveByKey(othersecuritydetailsid As Int32, connectionStringName As String) As c_OtherSecurity

        Dim c_othersecuritys As List(Of c_OtherSecurity) =
         Retrieve(String.Format("OtherSecurityDetailsId = {0}",
              othersecuritydetailsid), connectionStringName)

        If c_othersecuritys.Count = 0 Then
            Return Nothing
        Else
            Return c_othersecuritys(0)
        End If

    End Function


    ''' <summary>
    ''' This method selects a single record from the c_OtherSecurity table.
    ''' </summary>
    ''' <param name="othersecuritydetailsid">Primary key.</param>
    ''' <returns><see cref="c_OtherSecurity"/></returns>
    Public Shared Function RetrieveByKey(othersecuritydetailsid As Int32) As c_OtherSecurity

        Return RetrieveByKey(othersecuritydetailsid, String.Empty)

    End Function


    ''' <summary>
    ''' This method Builds List(Of c_OtherSecurity) from IDataReader.
    ''' </summary>
    ''' <returns><see cref="List(Of c_OtherSecurity)"/></returns>
    Private Shared Function BuildList(dataReader As IDataReader) As List(Of c_OtherSecurity)

        ' Intialize the Generic List of c_OtherSecurity.
        Dim c_othersecuritys As New List(Of c_OtherSecurity)
        Dim c_othersecurity As c_OtherSecurity

        While dataReader.Read()
            c_othersecurity = New c_OtherSecurity()
            'Column Name:OtherSecurityDetailsId, Type:System.Int32
            If Not IsDBNull(dataReader("OtherSecurityDetailsId")) Then
                c_othersecurity.OtherSecurityDetailsId = CType(dataReader("OtherSecurityDetailsId"), System.Int32)
            End If
            'Column Name:AccountId, Type:System.Int32
            If Not IsDBNull(dataReader("AccountId")) Then
                c_othersecurity.AccountId = CType(dataReader("AccountId"), System.Int32)
            End If
            'Column Name:Description, Type:System.String
            If Not IsDBNull(dataReader("Description")) Then
                c_othersecurity.Description = CType(dataReader("Description"), System.String)
            End If
            'Column Name:Amount, Type:System.Decimal
            If Not IsDBNull(dataReader("Amount")) Then
                c_othersecurity.Amount = CType(dataReader("Amount"), System.Decimal)
            End If
            'Column Name:ValidUpto, Type:System.DateTime
            If Not IsDBNull(dataReader("ValidUpto")) Then
                c_othersecurity.ValidUpto = CType(dataReader("ValidUpto"), System.DateTime)
            End If
            'Column Name:CreatedBy, Type:System.Int32
            If Not IsDBNull(dataReader("CreatedBy")) Then
                c_othersecurity.CreatedBy = CType(dataReader("CreatedBy"), System.Int32)
            End If
            'Column Name:CreatedOn, Type:System.DateTime
            If Not IsDBNull(dataReader("CreatedOn")) Then
                c_othersecurity.CreatedOn = CType(dataReader("CreatedOn"), System.DateTime)
            End If
            'Column Name:LastModifiedBy, Type:System.Int32
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                c_othersecurity.LastModifiedBy = CType(dataReader("LastModifiedBy"), System.Int32)
            End If
            'Column Name:LastModifiedOn, Type:System.DateTime
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                c_othersecurity.LastModifiedOn = CType(dataReader("LastModifiedOn"), System.DateTime)
            End If
            'Column Name:DeclarationDate, Type:System.DateTime
            If Not IsDBNull(dataReader("DeclarationDate")) Then
                c_othersecurity.DeclarationDate = CType(dataReader("DeclarationDate"), System.DateTime)
            End If
            'Column Name:SecurityTypeId, Type:System.Int32
            If Not IsDBNull(dataReader("SecurityTypeId")) Then
                c_othersecurity.SecurityTypeId = CType(dataReader("SecurityTypeId"), System.Int32)
            End If
            'Column Name:Remarks, Type:System.String
            If Not IsDBNull(dataReader("Remarks")) Then
                c_othersecurity.Remarks = CType(dataReader("Remarks"), System.String)
            End If
            'Column Name:InFavourOf, Type:System.String
            If Not IsDBNull(dataReader("InFavourOf")) Then
                c_othersecurity.InFavourOf = CType(dataReader("InFavourOf"), System.String)
            End If
            'Column Name:AuthorityName, Type:System.String
            If Not IsDBNull(dataReader("AuthorityName")) Then
                c_othersecurity.AuthorityName = CType(dataReader("AuthorityName"), System.String)
            End If

            c_othersecuritys.Add(c_othersecurity)
        End While
        Return c_othersecuritys


    End Function

#End Region

#Region "ToList Functions"

    ''' <summary>
    ''' This method converts DataTable to List(Of c_OtherSecurity).
    ''' </summary>
    ''' <returns><see cref="List(Of c_OtherSecurity)"/></returns>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of c_OtherSecurity)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        ' Intialize the Generic List of c_OtherSecurity.
        Dim C_OtherSecuritylist = New List(Of c_OtherSecurity)
        Dim c_othersecurity = New c_OtherSecurity()
        Dim props() As PropertyInfo = c_othersecurity.GetType().GetProperties()

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dataRow As DataRow = dt.Rows(i)
            c_othersecurity = New c_OtherSecurity()
            For Each prop As PropertyInfo In props
                If dataRow(prop.Name) Is DBNull.Value Then
                    prop.SetValue(c_othersecurity, Nothing, Nothing)
                Else
                    prop.SetValue(c_othersecurity, dataRow(prop.Name), Nothing)
                End If
            Next
            C_OtherSecuritylist.Add(c_othersecurity)
        Next

        c_othersecurity = Nothing
        props = Nothing

        Return C_OtherSecuritylist

    End Function


    ''' <summary>
    ''' This method converts List(Of c_OtherSecurity) to Datatable.
    ''' </summary>
    ''' <returns>DataTable</returns>
    Public Shared Function ToDataTable(c_othersecurityList As List(Of c_OtherSecurity)) As DataTable
        If c_othersecurityList.Count = 0 Then
            Return Nothing
        End If

        Dim dataRow As DataRow
        Dim props() As PropertyInfo = c_othersecurityList(0).GetType().GetProperties()
        Dim dt = New DataTable()
        For Each prop As PropertyInfo In props
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If

        Next

        For Each item As c_OtherSecurity In c_othersecurityList
            dataRow = dt.NewRow()
            For Each prop As PropertyInfo In props
                If prop.GetValue(item, Nothing) Is Nothing Then
                    dataRow(prop.Name) = DBNull.Value
                Else
                    dataRow(prop.Name) = prop.GetValue(item, Nothing)
                End If
            Next
            dt.Rows.Add(dataRow)
        Next

        dataRow = Nothing
        props = Nothing

        Return dt

    End Function

#End Region

End Class
End Namespace
