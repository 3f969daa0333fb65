#Region " Imports "

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
    Public Class b_NomineeDalc

#Region " Insert Methods "


        ''' <summary>
        ''' Inserts a record into the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to insert, can not be null.</param>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Sub Insert(ByVal b_nominee As b_Nominee)
            Insert(b_nominee, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to insert, can not be null.</param>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Sub Insert(ByVal b_nominee As b_Nominee, ByVal connectionStringName As String)
            Insert(b_nominee, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to insert, can not be null.</param>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Sub Insert(ByVal b_nominee As b_Nominee, ByRef NomineeId As Integer)
            Insert(b_nominee, Nothing, String.Empty, NomineeId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to insert, can not be null.</param>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Sub Insert(ByVal b_nominee As b_Nominee, ByVal connectionStringName As String, ByRef NomineeId As Integer)
            Insert(b_nominee, Nothing, connectionStringName, NomineeId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_Nominee table.
        ''' </summary>
        ''' <param name="transaction">Valid Transaction.</param>
        ''' <param name="b_nominee">b_Nominee to insert, can not be null.</param>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Sub Insert(ByVal b_nominee As b_Nominee, ByVal transaction As DbTransaction, ByRef NomineeId As Integer)
            Insert(b_nominee, transaction, String.Empty, NomineeId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_Nominee table.
        ''' </summary>
        ''' <param name="transaction">Valid Transaction.</param>
        ''' <param name="b_nominee">b_Nominee to insert, can not be null.</param>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Sub Insert(ByVal b_nominee As b_Nominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(b_nominee, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_Nominee table.
        ''' </summary>
        ''' <param name="transaction">Valid Transaction.</param>
        ''' <param name="b_nominee">b_Nominee to insert, can not be null.</param>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Sub Insert(ByVal b_nominee As b_Nominee, ByVal transaction As DbTransaction)
            Insert(b_nominee, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_Nominee table.
        ''' </summary>
        ''' <param name="transaction">Valid Transaction.</param>
        ''' <param name="b_nominee">b_Nominee to insert, can not be null.</param>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Sub Insert(ByVal b_nominee As b_Nominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef NomineeId As Integer)
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            Dim o As Object

            sqlCommand.Append("insert into b_Nominee(")
            sqlCommand.Append("[AccountId], [SrNo], [Name1], [Name2], [Name3], [AddressId], [DateOfBirth], [Percentage], [Witness1], [Witness2], [RelationCode], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SrNo"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name1"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name2"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name3"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AddressId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DateOfBirth"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Percentage"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Witness1"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Witness2"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("RelationCode"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")

            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If (b_nominee.AccountId.HasValue) Then o = b_nominee.AccountId Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, o)

            If (b_nominee.SrNo.HasValue) Then o = b_nominee.SrNo Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("SrNo"), DbType.Int32, o)

            If (Not (b_nominee.Name1 Is Nothing)) Then o = b_nominee.Name1 Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("Name1"), DbType.String, o)

            If (Not (b_nominee.Name2 Is Nothing)) Then o = b_nominee.Name2 Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("Name2"), DbType.String, o)

            If (Not (b_nominee.Name3 Is Nothing)) Then o = b_nominee.Name3 Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("Name3"), DbType.String, o)

            If (b_nominee.AddressId.HasValue) Then o = b_nominee.AddressId Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, o)

            If (b_nominee.DateOfBirth.HasValue AndAlso b_nominee.DateOfBirth.Value <> DateTime.MinValue) Then o = b_nominee.DateOfBirth Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("DateOfBirth"), DbType.DateTime, o)

            If (b_nominee.Percentage.HasValue) Then o = b_nominee.Percentage Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, o)

            If (Not (b_nominee.Witness1 Is Nothing)) Then o = b_nominee.Witness1 Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("Witness1"), DbType.String, o)

            If (Not (b_nominee.Witness2 Is Nothing)) Then o = b_nominee.Witness2 Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("Witness2"), DbType.String, o)

            If (b_nominee.RelationCode.HasValue) Then o = b_nominee.RelationCode Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("RelationCode"), DbType.Int32, o)

            If (b_nominee.CreatedBy.HasValue) Then o = b_nominee.CreatedBy Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

            If (b_nominee.CreatedOn.HasValue AndAlso b_nominee.CreatedOn.Value <> DateTime.MinValue) Then o = b_nominee.CreatedOn Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

            If (b_nominee.LastModifiedBy.HasValue) Then o = b_nominee.LastModifiedBy Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

            If (b_nominee.LastModifiedOn.HasValue AndAlso b_nominee.LastModifiedOn.Value <> DateTime.MinValue) Then o = b_nominee.LastModifiedOn Else o = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

            Try
                If (transaction Is Nothing) Then
                    NomineeId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    NomineeId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                If (transaction Is Nothing) Then
                    If (Not (dbCommand.Connection Is Nothing)) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region " Update Methods "

        ''' <summary>
        ''' Updates a record in the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to update, can not be null.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Update(ByVal b_nominee As b_Nominee) As Integer
            Return Update(b_nominee, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to update, can not be null.</param>
        ''' <param name="transaction">The Transaction to execute the command.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Update(ByVal b_nominee As b_Nominee, ByVal transaction As DbTransaction) As Integer
            Return Update(b_nominee, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to update, can not be null.</param>
        ''' <param name="transaction">The Transaction to execute the command.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Update(ByVal b_nominee As b_Nominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_nominee, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to update, can not be null.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Update(ByVal b_nominee As b_Nominee, ByVal criteria As String) As Integer
            Return Update(b_nominee, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to update, can not be null.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Update(ByVal b_nominee As b_Nominee, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_nominee, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to update, can not be null.</param>
        ''' <param name="transaction">The Transaction to execute the command.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Update(ByVal b_nominee As b_Nominee, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_nominee, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the b_Nominee table.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to update, can not be null.</param>
        ''' <param name="transaction">The Transaction to execute the command.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Update(ByVal b_nominee As b_Nominee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            If (b_nominee.AccountId.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If (b_nominee.SrNo.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("SrNo = {0}", db.BuildParameterName("SrNo"))
            End If
            If (Not (b_nominee.Name1 Is Nothing)) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Name1 = {0}", db.BuildParameterName("Name1"))
            End If
            If (Not (b_nominee.Name2 Is Nothing)) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Name2 = {0}", db.BuildParameterName("Name2"))
            End If
            If (Not (b_nominee.Name3 Is Nothing)) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Name3 = {0}", db.BuildParameterName("Name3"))
            End If
            If (b_nominee.AddressId.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
            End If
            If (b_nominee.DateOfBirth.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("DateOfBirth = {0}", db.BuildParameterName("DateOfBirth"))
            End If
            If (b_nominee.Percentage.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
            End If
            If (Not (b_nominee.Witness1 Is Nothing)) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Witness1 = {0}", db.BuildParameterName("Witness1"))
            End If
            If (Not (b_nominee.Witness2 Is Nothing)) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Witness2 = {0}", db.BuildParameterName("Witness2"))
            End If
            If (b_nominee.RelationCode.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("RelationCode = {0}", db.BuildParameterName("RelationCode"))
            End If
            If (b_nominee.CreatedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If (b_nominee.CreatedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (b_nominee.LastModifiedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (b_nominee.LastModifiedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sqlCommand.Length = 0 Then
                Return 0
            End If

            If (String.IsNullOrEmpty(criteria)) Then
                sqlCommand.AppendFormat("  where  NomineeId = {0}", db.BuildParameterName("NomineeId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand.Insert(0, "update b_Nominee set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If (b_nominee.AccountId.HasValue) Then
                If b_nominee.AccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, b_nominee.AccountId)
                End If
            End If

            If (b_nominee.SrNo.HasValue) Then
                If b_nominee.SrNo.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SrNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SrNo"), DbType.Int32, b_nominee.SrNo)
                End If
            End If

            If (Not (b_nominee.Name1 Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name1"), DbType.String, b_nominee.Name1)
            End If

            If (Not (b_nominee.Name2 Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name2"), DbType.String, b_nominee.Name2)
            End If

            If (Not (b_nominee.Name3 Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name3"), DbType.String, b_nominee.Name3)
            End If

            If (b_nominee.AddressId.HasValue) Then
                If b_nominee.AddressId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, b_nominee.AddressId)
                End If
            End If

            If (b_nominee.DateOfBirth.HasValue) Then
                If (b_nominee.DateOfBirth.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DateOfBirth"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DateOfBirth"), DbType.DateTime, b_nominee.DateOfBirth)
                End If
            End If

            If (b_nominee.Percentage.HasValue) Then
                If (b_nominee.Percentage.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, b_nominee.Percentage)
                End If
            End If

            If (Not (b_nominee.Witness1 Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Witness1"), DbType.String, b_nominee.Witness1)
            End If

            If (Not (b_nominee.Witness2 Is Nothing)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Witness2"), DbType.String, b_nominee.Witness2)
            End If

            If (b_nominee.RelationCode.HasValue) Then
                If b_nominee.RelationCode.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RelationCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RelationCode"), DbType.Int32, b_nominee.RelationCode)
                End If
            End If

            If (b_nominee.CreatedBy.HasValue) Then
                If b_nominee.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_nominee.CreatedBy)
                End If
            End If

            If (b_nominee.CreatedOn.HasValue) Then
                If (b_nominee.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_nominee.CreatedOn)
                End If
            End If

            If (b_nominee.LastModifiedBy.HasValue) Then
                If b_nominee.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_nominee.LastModifiedBy)
                End If
            End If

            If (b_nominee.LastModifiedOn.HasValue) Then
                If (b_nominee.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_nominee.LastModifiedOn)
                End If
            End If

            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NomineeId"), DbType.Int32, b_nominee.NomineeId)
            End If

            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                If (transaction Is Nothing) Then
                    If (Not (dbCommand.Connection Is Nothing)) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region " Delete Methods "

        ''' <summary>
        ''' Deletes a record from the b_Nominee table by its primary key.
        ''' </summary>
        ''' <param name="b_nominee">b_Nominee to delete.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Delete(ByVal b_nominee As b_Nominee) As Integer
            Return Delete(b_nominee, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the b_Nominee table by its primary key.
        ''' </summary>
        ''' <param name="transaction">The Transaction to execute the command.</param>
        ''' <param name="b_nominee">b_Nominee to delete, can not be null.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Delete(ByVal b_nominee As b_Nominee, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_nominee, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the b_Nominee table by its primary key.
        ''' </summary>
        ''' <param name="transaction">The Transaction to execute the command.</param>
        ''' <param name="b_nominee">b_Nominee to delete, can not be null.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>
        Public Shared Function Delete(ByVal b_nominee As b_Nominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_nominee, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes records from the b_Nominee table by the conditions provided in criteria.
        ''' </summary>
        ''' <param name="criteria">The condition on which the records will be deleted.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' The criteria like "column_name = value".
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes records from the b_Nominee table by the conditions provided in criteria.
        ''' </summary>
        ''' <param name="criteria">The condition on which the records will be deleted.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' The criteria like "column_name = value".
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes records from the b_Nominee table by the conditions provided in criteria.
        ''' </summary>
        ''' <param name="criteria">The condition on which the records will be deleted.</param>
        ''' <param name="transaction">The Transaction to execute the command.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' The criteria like "column_name = value".
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes records from the b_Nominee table by primary key or by the conditions provided in criteria.
        ''' </summary>
        ''' <param name="transaction">The Transaction to execute the command.</param>
        ''' <param name="b_nominee">b_Nominee to delete, used when no criteria is given.</param>
        ''' <param name="criteria">The condition on which the records will be deleted.</param>
        ''' <returns>The numbers of rows effected.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Delete(ByVal b_nominee As b_Nominee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            sqlCommand.AppendFormat("delete from b_Nominee")
            If (String.IsNullOrEmpty(criteria)) Then
                sqlCommand.AppendFormat(" where NomineeId =  {0}", db.BuildParameterName("NomineeId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NomineeId"), DbType.Int32, b_nominee.NomineeId)
            End If

            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                If (transaction Is Nothing) Then
                    If (Not (dbCommand.Connection Is Nothing)) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region " Retrieve Methods "

        ''' <summary>
        ''' Retrieves records from the b_Nominee table by the conditions provided in criteria.
        ''' </summary>
        ''' <param name="criteria">The condition on which the records will be retrieved.</param>
        ''' <returns>List of <see cref="b_Nominee"/></returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Nominee)

            Dim sqlCommand As String = "select * from b_Nominee"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw (ex)
            Finally
                If (Not (dataReader Is Nothing)) Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves records from the b_Nominee table.
        ''' </summary>
        ''' <returns>List of <see cref="b_Nominee"/></returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Retrieve() As List(Of b_Nominee)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves records from the b_Nominee as per passed criteria.
        ''' </summary>
        ''' <returns>List of <see cref="b_Nominee"/></returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' </remarks>

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_Nominee)
            Return Retrieve(criteria, String.Empty)
        End Function

        Public Shared Function RetrieveByKey(ByVal nomineeid As Integer, ByVal connectionStringName As String) As b_Nominee
            Dim pc As List(Of b_Nominee) = Retrieve(String.Format("NomineeId = {0}", nomineeid), connectionStringName)
            If pc.Count = 0 Then Return Nothing
            Return pc.Item(0)
        End Function

        ''' <summary>
        ''' Retrieves a record from the b_Nominee table by its primary key.
        ''' </summary>
        ''' <param name="nomineeid">Key value.</param>
        ''' <returns>The <see cref="b_Nominee"/> found, or Nothing.</returns>
        ''' <remarks>
        ''' <seealso cref="Microsoft.Practices.EnterpriseLibrary.Data.Database"/>
        ''' The criteria string as built like "column_name = value".
        ''' </remarks>

        Public Shared Function RetrieveByKey(ByVal nomineeid As Integer) As b_Nominee
            Return RetrieveByKey(nomineeid, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a list of b_Nominee from the passed data reader.
        ''' </summary>
        ''' <param name="dataReader">Valid Data Reader.</param>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_Nominee)
            Dim b_nomineeList As New List(Of b_Nominee)
            Dim b_nominee As b_Nominee
            While dataReader.Read()
                b_nominee = New b_Nominee()
                If (Not IsDBNull(dataReader("NomineeId"))) Then
                    b_nominee.NomineeId = CInt(dataReader("NomineeId"))
                End If
                If (Not IsDBNull(dataReader("AccountId"))) Then
                    b_nominee.AccountId = CInt(dataReader("AccountId"))
                End If
                If (Not IsDBNull(dataReader("SrNo"))) Then
                    b_nominee.SrNo = CInt(dataReader("SrNo"))
                End If
                If (Not IsDBNull(dataReader("Name1"))) Then
                    b_nominee.Name1 = CStr(dataReader("Name1"))
                End If
                If (Not IsDBNull(dataReader("Name2"))) Then
                    b_nominee.Name2 = CStr(dataReader("Name2"))
                End If
                If (Not IsDBNull(dataReader("Name3"))) Then
                    b_nominee.Name3 = CStr(dataReader("Name3"))
                End If
                If (Not IsDBNull(dataReader("AddressId"))) Then
                    b_nominee.AddressId = CInt(dataReader("AddressId"))
                End If
                If (Not IsDBNull(dataReader("DateOfBirth"))) Then
                    b_nominee.DateOfBirth = CDate(dataReader("DateOfBirth"))
                End If
                If (Not IsDBNull(dataReader("Percentage"))) Then
                    b_nominee.Percentage = CDec(dataReader("Percentage"))
                End If
                If (Not IsDBNull(dataReader("Witness1"))) Then
                    b_nominee.Witness1 = CStr(dataReader("Witness1"))
                End If
                If (Not IsDBNull(dataReader("Witness2"))) Then
                    b_nominee.Witness2 = CStr(dataReader("Witness2"))
                End If
                If (Not IsDBNull(dataReader("RelationCode"))) Then
                    b_nominee.RelationCode = CInt(dataReader("RelationCode"))
                End If
                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    b_nominee.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    b_nominee.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                    b_nominee.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    b_nominee.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                b_nomineeList.Add(b_nominee)
            End While

            Return b_nomineeList

        End Function

        ''' <summary>
        ''' Builds a list of b_Nominee from the passed DataTable.
        ''' </summary>
        ''' <param name="dt">Valid Data Table.</param>
        ''' <returns>List of <see cref="b_Nominee"/></returns >
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Nominee)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim objs As List(Of b_Nominee) = New List(Of b_Nominee)()
            Dim b_nominee As b_Nominee = New b_Nominee()
            Dim props() As PropertyInfo = b_nominee.GetType().GetProperties()
            For Each dr As DataRow In dt.Rows
                b_nominee = New b_Nominee()
                For Each pi As PropertyInfo In props

                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(b_nominee, Nothing, Nothing)
                    Else
                        pi.SetValue(b_nominee, dr(pi.Name), Nothing)
                    End If

                Next
                objs.Add(b_nominee)
            Next
            b_nominee = Nothing
            props = Nothing

            Return objs
        End Function

        ''' <summary>
        ''' Builds a datatable from the passed list of b_Nominee(s)
        ''' </summary>
        ''' <param name="b_nomineeList">Valid List of <see cref="b_Nominee"/> </param>
        ''' <returns>DataTable of <see cref="b_Nominee"/></returns >
        Public Shared Function ToDataTable(ByVal b_nomineeList As List(Of b_Nominee)) As DataTable
            If b_nomineeList.Count = 0 Then Return Nothing
            Dim b_nominee As b_Nominee = Nothing
            Dim props() As PropertyInfo = b_nomineeList(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0
            While (i < props.Length)
                Dim pi As PropertyInfo = props(i)
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, [Type].GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                i += 1
            End While
            i = 0
            While (i < b_nomineeList.Count)
                b_nominee = b_nomineeList(i)
                Dim dr As DataRow = dt.NewRow()
                For Each pi As PropertyInfo In props
                    If (pi.GetValue(b_nominee, Nothing) Is Nothing) Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(b_nominee, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i += 1
            End While
            b_nominee = Nothing
            props = Nothing

            Return dt
        End Function

#End Region

    End Class
End Namespace
