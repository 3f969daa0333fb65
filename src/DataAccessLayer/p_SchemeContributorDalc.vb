#Region "Namespace"

Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model


#End Region

Namespace DataAccessLayer


    ''' <summary>
    ''' This class is used to perform database related operations over the object p_SchemeContributor.
    ''' </summary>
    Public Class p_SchemeContributorDalc

#Region "Insert Methods"

        ''' <summary>
        ''' This method inserts an object into database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        Public Shared Sub Insert(ByVal p_schemecontributor As p_SchemeContributor)
            Insert(p_schemecontributor, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' This overloaded method inserts an object into database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Sub Insert(ByVal p_schemecontributor As p_SchemeContributor, ByVal connectionStringName As String)
            Insert(p_schemecontributor, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This overloaded method inserts an object into database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="SchemeContributorId">Need to be passed as reference.</param>
        Public Shared Sub Insert(ByVal p_schemecontributor As p_SchemeContributor, ByRef SchemeContributorId As Integer)
            Insert(p_schemecontributor, Nothing, String.Empty, SchemeContributorId)
        End Sub

        ''' <summary>
        ''' This overloaded method inserts an object into database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        ''' <param name="SchemeContributorId">Need to be passed as reference.</param>
        Public Shared Sub Insert(ByVal p_schemecontributor As p_SchemeContributor, ByVal connectionStringName As String, ByRef SchemeContributorId As Integer)
            Insert(p_schemecontributor, Nothing, connectionStringName, SchemeContributorId)
        End Sub

        ''' <summary>
        ''' This overloaded method inserts an object into database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        ''' <param name="SchemeContributorId">Need to be passed as reference.</param>
        Public Shared Sub Insert(ByVal p_schemecontributor As p_SchemeContributor, ByVal transaction As DbTransaction, ByRef SchemeContributorId As Integer)
            Insert(p_schemecontributor, transaction, String.Empty, SchemeContributorId)
        End Sub

        ''' <summary>
        ''' This overloaded method inserts an object into database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Sub Insert(ByVal p_schemecontributor As p_SchemeContributor, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(p_schemecontributor, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This overloaded method inserts an object into database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        Public Shared Sub Insert(ByVal p_schemecontributor As p_SchemeContributor, ByVal transaction As DbTransaction)
            Insert(p_schemecontributor, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' This overloaded method inserts an object into database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        ''' <param name="SchemeContributorId">Need to be passed as reference.</param>
        Public Shared Sub Insert(ByVal p_schemecontributor As p_SchemeContributor, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SchemeContributorId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim sqlQuery As New StringBuilder


            sqlQuery.Append("insert into p_SchemeContributor(")
            sqlQuery.Append("[SchemeId], [ContributorId], [SeqNo], [ApplicableDate], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("SchemeId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ContributorId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ApplicableDate"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")

            sqlQuery.Append(" select scope_identity()")


            sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            Dim tmpObject As Object = Nothing
            If p_schemecontributor.SchemeId.HasValue Then
                tmpObject = p_schemecontributor.SchemeId
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeId"), DbType.Int32, tmpObject)

            If p_schemecontributor.ContributorId.HasValue Then
                tmpObject = p_schemecontributor.ContributorId
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ContributorId"), DbType.Int32, tmpObject)

            If p_schemecontributor.SeqNo.HasValue Then
                tmpObject = p_schemecontributor.SeqNo
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("SeqNo"), DbType.Int32, tmpObject)

            If p_schemecontributor.ApplicableDate.HasValue AndAlso p_schemecontributor.ApplicableDate.Value <> DateTime.MinValue Then
                tmpObject = p_schemecontributor.ApplicableDate
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, tmpObject)

            If Not p_schemecontributor.Remarks Is Nothing Then
                tmpObject = p_schemecontributor.Remarks
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, tmpObject)

            If p_schemecontributor.Status.HasValue Then
                tmpObject = p_schemecontributor.Status
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, tmpObject)

            If p_schemecontributor.CreatedBy.HasValue Then
                tmpObject = p_schemecontributor.CreatedBy
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpObject)

            If p_schemecontributor.CreatedOn.HasValue AndAlso p_schemecontributor.CreatedOn.Value <> DateTime.MinValue Then
                tmpObject = p_schemecontributor.CreatedOn
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpObject)

            If p_schemecontributor.LastModifiedBy.HasValue Then
                tmpObject = p_schemecontributor.LastModifiedBy
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tmpObject)

            If p_schemecontributor.LastModifiedOn.HasValue AndAlso p_schemecontributor.LastModifiedOn.Value <> DateTime.MinValue Then
                tmpObject = p_schemecontributor.LastModifiedOn
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpObject)


            Try
                If transaction Is Nothing Then
                    SchemeContributorId = CType(db.ExecuteScalar(sqlCommand), Integer)
                Else
                    SchemeContributorId = CType(db.ExecuteScalar(sqlCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If (Not (sqlCommand.Connection) Is Nothing) AndAlso (sqlCommand.Connection.State = ConnectionState.Open) Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "Update Methods"

        ''' <summary>
        ''' This method updates an record in the database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        Public Shared Function Update(ByVal p_schemecontributor As p_SchemeContributor) As Integer
            Return Update(p_schemecontributor, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates an record in the database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        Public Shared Function Update(ByVal p_schemecontributor As p_SchemeContributor, ByVal transaction As DbTransaction) As Integer
            Return Update(p_schemecontributor, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates an record in the database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Function Update(ByVal p_schemecontributor As p_SchemeContributor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(p_schemecontributor, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates an record in the database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="criteria">Specifies the criteria to update the table.</param>
        Public Shared Function Update(ByVal p_schemecontributor As p_SchemeContributor, ByVal criteria As String) As Integer
            Return Update(p_schemecontributor, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates an record in the database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="criteria">Specifies the criteria to update the table.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Function Update(ByVal p_schemecontributor As p_SchemeContributor, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(p_schemecontributor, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates an record in the database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="criteria">Specifies the criteria to update the table.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        Public Shared Function Update(ByVal p_schemecontributor As p_SchemeContributor, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(p_schemecontributor, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates an record in the database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class p_SchemeContributor.</param>
        ''' <param name="criteria">Specifies the criteria to update the table.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Function Update(ByVal p_schemecontributor As p_SchemeContributor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand

            Dim sqlQuery As New StringBuilder

            If p_schemecontributor.SchemeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("SchemeId = {0}", db.BuildParameterName("SchemeId"))
            End If

            If p_schemecontributor.ContributorId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ContributorId = {0}", db.BuildParameterName("ContributorId"))
            End If

            If p_schemecontributor.SeqNo.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
            End If

            If p_schemecontributor.ApplicableDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ApplicableDate = {0}", db.BuildParameterName("ApplicableDate"))
            End If

            If Not p_schemecontributor.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If p_schemecontributor.Status.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If

            If p_schemecontributor.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If p_schemecontributor.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If p_schemecontributor.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If p_schemecontributor.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  SchemeContributorId = {0}", db.BuildParameterName("SchemeContributorId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            sqlQuery.Insert(0, "update p_SchemeContributor set ")
            sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If p_schemecontributor.SchemeId.HasValue Then
                If (p_schemecontributor.SchemeId.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeId"), DbType.Int32, p_schemecontributor.SchemeId)
                End If
            End If

            If p_schemecontributor.ContributorId.HasValue Then
                If (p_schemecontributor.ContributorId.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ContributorId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ContributorId"), DbType.Int32, p_schemecontributor.ContributorId)
                End If
            End If

            If p_schemecontributor.SeqNo.HasValue Then
                If (p_schemecontributor.SeqNo.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_schemecontributor.SeqNo)
                End If
            End If

            If p_schemecontributor.ApplicableDate.HasValue Then
                If (p_schemecontributor.ApplicableDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, p_schemecontributor.ApplicableDate)
                End If
            End If

            If Not p_schemecontributor.Remarks Is Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, p_schemecontributor.Remarks)
            End If

            If p_schemecontributor.Status.HasValue Then
                If (p_schemecontributor.Status.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, p_schemecontributor.Status)
                End If
            End If

            If p_schemecontributor.CreatedBy.HasValue Then
                If (p_schemecontributor.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_schemecontributor.CreatedBy)
                End If
            End If

            If p_schemecontributor.CreatedOn.HasValue Then
                If (p_schemecontributor.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_schemecontributor.CreatedOn)
                End If
            End If

            If p_schemecontributor.LastModifiedBy.HasValue Then
                If (p_schemecontributor.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_schemecontributor.LastModifiedBy)
                End If
            End If

            If p_schemecontributor.LastModifiedOn.HasValue Then
                If (p_schemecontributor.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_schemecontributor.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeContributorId"), DbType.Int32, p_schemecontributor.SchemeContributorId)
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
                If transaction Is Nothing Then
                    If (Not (sqlCommand.Connection) Is Nothing) AndAlso (sqlCommand.Connection.State = ConnectionState.Open) Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Delete Methods"

        ''' <summary>
        '''  This method deletes a record from a database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class P_SchemeContributor.</param>
        Public Shared Function Delete(ByVal p_schemecontributor As p_SchemeContributor) As Integer
            Return Delete(p_schemecontributor, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        '''  This method deletes a record from a database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class P_SchemeContributor.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        Public Shared Function Delete(ByVal p_schemecontributor As p_SchemeContributor, ByVal transaction As DbTransaction) As Integer
            Return Delete(p_schemecontributor, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from a database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class P_SchemeContributor.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Function Delete(ByVal p_schemecontributor As p_SchemeContributor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(p_schemecontributor, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes a record from a database.
        ''' </summary>
        ''' <param name="criteria">Specifies the criteria on the basis to deletion.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from a database.
        ''' </summary>
        ''' <param name="criteria">Specifies the criteria on the basis to deletion.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes a record from a database.
        ''' </summary>
        ''' <param name="criteria">Specifies the criteria on the basis to deletion.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from a database.
        ''' </summary>
        ''' <param name="p_schemecontributor">Is an instance of the class P_SchemeContributor.</param>
        ''' <param name="criteria">Specifies the criteria on the basis to deletion.</param>
        ''' <param name="transaction">Specifies the transaction in whose scope this method is to be executed.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Function Delete(ByVal p_schemecontributor As p_SchemeContributor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim sqlQuery As New StringBuilder


            sqlQuery.AppendFormat("delete from p_SchemeContributor")

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where SchemeContributorId =  {0}", db.BuildParameterName("SchemeContributorId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeContributorId"), DbType.Int32, p_schemecontributor.SchemeContributorId)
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
                If transaction Is Nothing Then
                    If (Not (sqlCommand.Connection) Is Nothing) AndAlso (sqlCommand.Connection.State = ConnectionState.Open) Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' This method retrieves the records from the database depending on the criteria.
        ''' </summary>
        ''' <param name="criteria">Specifies the criteria on the basis of which records are retrieved.</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_SchemeContributor)

            Dim sqlQuery As String = "select * from p_SchemeContributor"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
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
        ''' This method retrieves the records from the database depending on the criteria.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of p_SchemeContributor)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' This method retrieves the records from the database depending on the criteria.
        ''' </summary>
        ''' <param name="criteria">Specifies the criteria on the basis of which records are retrieved.</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_SchemeContributor)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' This method retrieves a record from the database.
        ''' </summary>
        ''' <param name="schemecontributorid">Defines the primary key value whose record is to be retrieved</param>
        ''' <param name="connectionStringName">Specifies the connection string to be used.</param>
        Public Shared Function RetrieveByKey(ByVal schemecontributorid As Integer, ByVal connectionStringName As String) As p_SchemeContributor
            Dim list As List(Of p_SchemeContributor) = Retrieve(String.Format("SchemeContributorId = {0}", schemecontributorid), connectionStringName)
            If list.Count = 0 Then
                Return Nothing
            Else
                Return list(0)
            End If
        End Function

        ''' <summary>
        ''' This method retrieves a record from the database.
        ''' </summary>
        ''' <param name="schemecontributorid">Defines the primary key value whose record is to be retrieved</param>
        Public Shared Function RetrieveByKey(ByVal schemecontributorid As Integer) As p_SchemeContributor
            Return RetrieveByKey(schemecontributorid, String.Empty)
        End Function

        ''' <summary>
        ''' This is a private helper method, used to build a list of p_SchemeContributor objects from the input DataReader.
        ''' </summary>
        ''' <param name="dataReader">Specifies the System.Data.Common.DbDataReader object.</param>
        Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of p_SchemeContributor)

            Dim list As New List(Of p_SchemeContributor)
            Dim obj As p_SchemeContributor

            While dataReader.Read()
                obj = New p_SchemeContributor()

                If Not IsDBNull(dataReader("SchemeContributorId")) Then
                    obj.SchemeContributorId = CType(dataReader("SchemeContributorId"), Integer)
                End If

                If Not IsDBNull(dataReader("SchemeId")) Then
                    obj.SchemeId = CType(dataReader("SchemeId"), Integer)
                End If

                If Not IsDBNull(dataReader("ContributorId")) Then
                    obj.ContributorId = CType(dataReader("ContributorId"), Integer)
                End If

                If Not IsDBNull(dataReader("SeqNo")) Then
                    obj.SeqNo = CType(dataReader("SeqNo"), Integer)
                End If

                If Not IsDBNull(dataReader("ApplicableDate")) Then
                    obj.ApplicableDate = CType(dataReader("ApplicableDate"), DateTime)
                End If

                If Not IsDBNull(dataReader("Remarks")) Then
                    obj.Remarks = CType(dataReader("Remarks"), String)
                End If

                If Not IsDBNull(dataReader("Status")) Then
                    obj.Status = CType(dataReader("Status"), Integer)
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    obj.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    obj.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    obj.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    obj.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                list.Add(obj)
            End While

            Return list

        End Function

        ''' <summary>
        ''' This method maps the data table to the list of p_SchemeContributor .
        ''' </summary>
        ''' <param name="dt">Represents a DataTable object.</param>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of p_SchemeContributor)
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If

            Dim drow As DataRow
            Dim ocollection As New List(Of p_SchemeContributor)
            Dim count As Integer

            Dim obj As New p_SchemeContributor()
            Dim properties As System.Reflection.PropertyInfo() = obj.GetType().GetProperties()

            For count = 0 To dt.Rows.Count - 1 Step 1
                drow = dt.Rows(count)
                obj = New p_SchemeContributor()

                For Each pInfo As System.Reflection.PropertyInfo In properties
                    If drow(pInfo.Name) Is DBNull.Value Then
                        pInfo.SetValue(obj, Nothing, Nothing)
                    Else
                        pInfo.SetValue(obj, drow(pInfo.Name), Nothing)
                    End If
                Next
                ocollection.Add(obj)
            Next

            obj = Nothing
            properties = Nothing
            Return ocollection
        End Function


        ''' <summary>
        ''' Map the list  of p_SchemeContributor to a data table.
        ''' </summary>
        Public Shared Function ToDataTable(p_schemecontributorList As List(Of p_SchemeContributor)) As DataTable
            If p_schemecontributorList.Count = 0 Then
                Return Nothing
            End If

            Dim row As DataRow
            Dim properties As System.Reflection.PropertyInfo() = p_schemecontributorList(0).GetType().GetProperties()
            Dim table As New DataTable()
            Dim count As Integer = 0
            While count < properties.Length
                Dim [property] As System.Reflection.PropertyInfo = properties(count)
                If [property].PropertyType.IsGenericType Then
                    table.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    table.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                count += 1
            End While
            count = 0
            While count < p_schemecontributorList.Count
                Dim schemeContributor As p_SchemeContributor = p_schemecontributorList(count)
                row = table.NewRow()

                For Each [property] As System.Reflection.PropertyInfo In properties
                    If [property].GetValue(schemeContributor, Nothing) Is Nothing Then
                        row([property].Name) = DBNull.Value
                    Else
                        row([property].Name) = [property].GetValue(schemeContributor, Nothing)
                    End If
                Next
                table.Rows.Add(row)
                count += 1
            End While
            row = Nothing
            properties = Nothing
            Return table

        End Function

#End Region

    End Class
End Namespace
