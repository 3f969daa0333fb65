Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Namespace DataAccessLayer
    ''' <summary>
    ''' This class provides functionality for p_AnnexDataLink
    ''' </summary>
    Public Class p_AnnexDataLinkDalc

#Region "Insert"
        ''' <summary>
        ''' The function inserts a record into the table p_AnnexDataLink based on the values of the 
        ''' object specified.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to insert values into the table.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub Insert(ByVal p_annexdatalink As p_AnnexDataLink)
            Insert(p_annexdatalink, Nothing, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' The function inserts a record into the table p_AnnexDataLink based on the values of the 
        ''' object specified.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to insert values into the table.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub Insert(ByVal p_annexdatalink As p_AnnexDataLink, ByVal connectionStringName As String)
            Insert(p_annexdatalink, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' The function inserts a record into the table p_AnnexDataLink based on the values of the 
        ''' object specified.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to insert values into the table.</param>
        ''' <param name="AnnexDataLinkId">Uniquely identifies a record in the table p_AnnexDataLink.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub Insert(ByVal p_annexdatalink As p_AnnexDataLink, ByRef AnnexDataLinkId As Integer)
            Insert(p_annexdatalink, Nothing, String.Empty, AnnexDataLinkId)
        End Sub

        ''' <summary>
        ''' The function inserts a record into the table p_AnnexDataLink based on the values of the 
        ''' object specified.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to insert values into the table.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <param name="AnnexDataLinkId">Uniquely identifies a record in the table p_AnnexDataLink.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub Insert(ByVal p_annexdatalink As p_AnnexDataLink, ByVal connectionStringName As String, ByRef AnnexDataLinkId As Integer)
            Insert(p_annexdatalink, Nothing, connectionStringName, AnnexDataLinkId)
        End Sub

        ''' <summary>
        ''' The function inserts a record into the table p_AnnexDataLink based on the values of the 
        ''' object specified.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to insert values into the table.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <param name="AnnexDataLinkId">Uniquely identifies a record in the table p_AnnexDataLink.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub Insert(ByVal p_annexdatalink As p_AnnexDataLink, ByVal transaction As DbTransaction, ByRef AnnexDataLinkId As Integer)
            Insert(p_annexdatalink, transaction, String.Empty, AnnexDataLinkId)
        End Sub

        ''' <summary>
        ''' The function inserts a record into the table p_AnnexDataLink based on the values of the 
        ''' object specified.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to insert values into the table.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub Insert(ByVal p_annexdatalink As p_AnnexDataLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(p_annexdatalink, transaction, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' The function inserts a record into the table p_AnnexDataLink based on the values of the 
        ''' object specified.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to insert values into the table.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub Insert(ByVal p_annexdatalink As p_AnnexDataLink, ByVal transaction As DbTransaction)
            Insert(p_annexdatalink, transaction, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' The function inserts a record into the table p_AnnexDataLink based on the values of the 
        ''' object specified.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to insert values into the table.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <param name="AnnexDataLinkId">Uniquely identifies a record in the table p_AnnexDataLink.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub Insert(ByVal p_annexdatalink As p_AnnexDataLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AnnexDataLinkId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand
            Dim sqlQuery As New StringBuilder
            Dim InParameterValue As Object
            sqlQuery.Append("insert into p_AnnexDataLink(")
            sqlQuery.Append("[ColHeadingId], [SchemeContributorId], [CoefficientItemId], [LinkColHeadingId], [LinkSchemeContributorId], [LinkCoefficientItemId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LasModifiedOn], [PeriodicColId], [LinkPeriodicColId]")
            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("ColHeadingId")) ' int
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SchemeContributorId")) ' int
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CoefficientItemId")) ' int
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LinkColHeadingId")) ' int
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LinkSchemeContributorId")) ' int
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LinkCoefficientItemId")) ' int
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy")) ' int
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn")) ' datetime
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy")) ' int
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LasModifiedOn")) ' datetime
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PeriodicColId")) ' int
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LinkPeriodicColId")) ' int
            sqlQuery.Append(")")
            sqlQuery.Append(" select scope_identity()")


            command = db.GetSqlStringCommand(sqlQuery.ToString)

            If p_annexdatalink.ColHeadingId.HasValue Then
                InParameterValue = p_annexdatalink.ColHeadingId
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("ColHeadingId"), DbType.Int32, InParameterValue)
            If p_annexdatalink.SchemeContributorId.HasValue Then
                InParameterValue = p_annexdatalink.SchemeContributorId
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("SchemeContributorId"), DbType.Int32, InParameterValue)
            If p_annexdatalink.CoefficientItemId.HasValue Then
                InParameterValue = p_annexdatalink.CoefficientItemId
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("CoefficientItemId"), DbType.Int32, InParameterValue)
            If p_annexdatalink.LinkColHeadingId.HasValue Then
                InParameterValue = p_annexdatalink.LinkColHeadingId
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LinkColHeadingId"), DbType.Int32, InParameterValue)
            If p_annexdatalink.LinkSchemeContributorId.HasValue Then
                InParameterValue = p_annexdatalink.LinkSchemeContributorId
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LinkSchemeContributorId"), DbType.Int32, InParameterValue)
            If p_annexdatalink.LinkCoefficientItemId.HasValue Then
                InParameterValue = p_annexdatalink.LinkCoefficientItemId
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LinkCoefficientItemId"), DbType.Int32, InParameterValue)
            If p_annexdatalink.CreatedBy.HasValue Then
                InParameterValue = p_annexdatalink.CreatedBy
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, InParameterValue)
            If p_annexdatalink.CreatedOn.HasValue Then
                InParameterValue = p_annexdatalink.CreatedOn
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, InParameterValue)
            If p_annexdatalink.LastModifiedBy.HasValue Then
                InParameterValue = p_annexdatalink.LastModifiedBy
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, InParameterValue)
            If p_annexdatalink.LasModifiedOn.HasValue Then
                InParameterValue = p_annexdatalink.LasModifiedOn
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LasModifiedOn"), DbType.DateTime, InParameterValue)

            If p_annexdatalink.PeriodicColId.HasValue Then
                InParameterValue = p_annexdatalink.PeriodicColId
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("PeriodicColId"), DbType.Int32, InParameterValue)

            If p_annexdatalink.LinkPeriodicColId.HasValue Then
                InParameterValue = p_annexdatalink.LinkPeriodicColId
            Else
                InParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LinkPeriodicColId"), DbType.Int32, InParameterValue)


            Try
                If transaction Is Nothing Then
                    AnnexDataLinkId = CInt(db.ExecuteScalar(command))
                Else
                    AnnexDataLinkId = CInt(db.ExecuteScalar(command, transaction))
                End If
            Catch ex As Exception
                Throw ex

            Finally
                If transaction Is Nothing Then
                    If Not (command.Connection Is Nothing) Then
                        If command.Connection.State = ConnectionState.Open Then
                            command.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub
#End Region


#Region "Update"
        ''' <summary>
        ''' The Function updates a record in the table p_AnnexDataLink based on the values of the 
        ''' object specified and returns the number of rows affected.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to update the values in the table.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Update(ByVal p_annexdatalink As p_AnnexDataLink) As Integer
            Return Update(p_annexdatalink, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' The Function updates a record in the table p_AnnexDataLink based on the values of the 
        ''' object specified and returns the number of rows affected.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to update the values in the table.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Update(ByVal p_annexdatalink As p_AnnexDataLink, ByVal transaction As DbTransaction) As Integer
            Return Update(p_annexdatalink, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' The Function updates a record in the table p_AnnexDataLink based on the values of the 
        ''' object specified and returns the number of rows affected.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to update the values in the table.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Update(ByVal p_annexdatalink As p_AnnexDataLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(p_annexdatalink, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The Function updates a record in the table p_AnnexDataLink based on the values of the 
        ''' object specified and returns the number of rows affected.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to update the values in the table.</param>
        ''' <param name="criteria">Criterion for update.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Update(ByVal p_annexdatalink As p_AnnexDataLink, ByVal criteria As String) As Integer
            Return Update(p_annexdatalink, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' The Function updates a record in the table p_AnnexDataLink based on the values of the 
        ''' object specified and returns the number of rows affected.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to update the values in the table.</param>
        ''' <param name="criteria">Criterion for update.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Update(ByVal p_annexdatalink As p_AnnexDataLink, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(p_annexdatalink, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' The Function updates a record in the table p_AnnexDataLink based on the values of the 
        ''' object specified and returns the number of rows affected.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to update the values in the table.</param>
        ''' <param name="criteria">Criterion for update.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Update(ByVal p_annexdatalink As p_AnnexDataLink, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(p_annexdatalink, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' The Function updates a record in the table p_AnnexDataLink based on the values of the 
        ''' object specified and returns the number of rows affected.
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,required to update the values in the table.</param>
        ''' <param name="criteria">Criterion for update.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Update(ByVal p_annexdatalink As p_AnnexDataLink, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand
            Dim sqlQuery As New StringBuilder
            If p_annexdatalink.ColHeadingId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ColHeadingId = {0}", db.BuildParameterName("ColHeadingId"))
            End If
            If p_annexdatalink.SchemeContributorId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("SchemeContributorId = {0}", db.BuildParameterName("SchemeContributorId"))
            End If
            If p_annexdatalink.CoefficientItemId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CoefficientItemId = {0}", db.BuildParameterName("CoefficientItemId"))
            End If
            If p_annexdatalink.LinkColHeadingId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LinkColHeadingId = {0}", db.BuildParameterName("LinkColHeadingId"))
            End If
            If p_annexdatalink.LinkSchemeContributorId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LinkSchemeContributorId = {0}", db.BuildParameterName("LinkSchemeContributorId"))
            End If
            If p_annexdatalink.LinkCoefficientItemId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LinkCoefficientItemId = {0}", db.BuildParameterName("LinkCoefficientItemId"))
            End If
            If p_annexdatalink.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If p_annexdatalink.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If p_annexdatalink.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If p_annexdatalink.LasModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LasModifiedOn = {0}", db.BuildParameterName("LasModifiedOn"))
            End If

            If p_annexdatalink.PeriodicColId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("PeriodicColId = {0}", db.BuildParameterName("PeriodicColId"))
            End If

            If p_annexdatalink.LinkPeriodicColId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LinkPeriodicColId = {0}", db.BuildParameterName("LinkPeriodicColId"))
            End If

            If sqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  AnnexDataLinkId = {0}", db.BuildParameterName("AnnexDataLinkId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If


            sqlQuery.Insert(0, "update p_AnnexDataLink set ")

            command = db.GetSqlStringCommand(sqlQuery.ToString)
            If p_annexdatalink.ColHeadingId.HasValue Then
                If p_annexdatalink.ColHeadingId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("ColHeadingId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("ColHeadingId"), DbType.Int32, p_annexdatalink.ColHeadingId)
                End If
            End If
            If p_annexdatalink.SchemeContributorId.HasValue Then
                If p_annexdatalink.SchemeContributorId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("SchemeContributorId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("SchemeContributorId"), DbType.Int32, p_annexdatalink.SchemeContributorId)
                End If
            End If
            If p_annexdatalink.CoefficientItemId.HasValue Then
                If p_annexdatalink.CoefficientItemId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CoefficientItemId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CoefficientItemId"), DbType.Int32, p_annexdatalink.CoefficientItemId)
                End If
            End If
            If p_annexdatalink.LinkColHeadingId.HasValue Then
                If p_annexdatalink.LinkColHeadingId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LinkColHeadingId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LinkColHeadingId"), DbType.Int32, p_annexdatalink.LinkColHeadingId)
                End If
            End If
            If p_annexdatalink.LinkSchemeContributorId.HasValue Then
                If p_annexdatalink.LinkSchemeContributorId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LinkSchemeContributorId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LinkSchemeContributorId"), DbType.Int32, p_annexdatalink.LinkSchemeContributorId)
                End If
            End If
            If p_annexdatalink.LinkCoefficientItemId.HasValue Then
                If p_annexdatalink.LinkCoefficientItemId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LinkCoefficientItemId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LinkCoefficientItemId"), DbType.Int32, p_annexdatalink.LinkCoefficientItemId)
                End If
            End If
            If p_annexdatalink.CreatedBy.HasValue Then
                If p_annexdatalink.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, p_annexdatalink.CreatedBy)
                End If
            End If
            If p_annexdatalink.CreatedOn.HasValue Then
                If p_annexdatalink.CreatedOn.Value = Nothing Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_annexdatalink.CreatedOn)
                End If
            End If
            If p_annexdatalink.LastModifiedBy.HasValue Then
                If p_annexdatalink.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_annexdatalink.LastModifiedBy)
                End If
            End If
            If p_annexdatalink.LasModifiedOn.HasValue Then
                If p_annexdatalink.LasModifiedOn.Value = Nothing Then
                    db.AddInParameter(command, db.BuildParameterName("LasModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LasModifiedOn"), DbType.DateTime, p_annexdatalink.LasModifiedOn)
                End If
            End If


            If p_annexdatalink.PeriodicColId.HasValue Then
                If p_annexdatalink.PeriodicColId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("PeriodicColId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("PeriodicColId"), DbType.Int32, p_annexdatalink.PeriodicColId)
                End If
            End If

            If p_annexdatalink.LinkPeriodicColId.HasValue Then
                If p_annexdatalink.LinkPeriodicColId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LinkPeriodicColId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LinkPeriodicColId"), DbType.Int32, p_annexdatalink.LinkPeriodicColId)
                End If
            End If


            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("AnnexDataLinkId"), DbType.Int32, p_annexdatalink.AnnexDataLinkId)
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
                    If Not (command.Connection Is Nothing) Then
                        If command.Connection.State = ConnectionState.Open Then
                            command.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Delete"

        ''' <summary>
        ''' The Function deletes a record from the table p_AnnexDataLink
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,it contains the values of the record to be deleted from the table.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Delete(ByVal p_annexdatalink As p_AnnexDataLink) As Integer
            Return Delete(p_annexdatalink, Nothing, Nothing, String.Empty)
        End Function


        ''' <summary>
        ''' The Function deletes a record from the table p_AnnexDataLink
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,it contains the values of the record to be deleted from the table.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Delete(ByVal p_annexdatalink As p_AnnexDataLink, ByVal transaction As DbTransaction) As Integer
            Return Delete(p_annexdatalink, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' The Function deletes a record from the table p_AnnexDataLink
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,it contains the values of the record to be deleted from the table.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Delete(ByVal p_annexdatalink As p_AnnexDataLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(p_annexdatalink, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The Function deletes a record from the table p_AnnexDataLink
        ''' </summary>
        ''' <param name="criteria">Optional parameter for deletion. Similar to the where clause of a SQL Delete statement.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' The Function deletes a record from the table p_AnnexDataLink
        ''' </summary>
        ''' <param name="criteria">Optional parameter for deletion. Similar to the where clause of a SQL Delete statement.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' The Function deletes a record from the table p_AnnexDataLink
        ''' </summary>
        ''' <param name="criteria">Optional parameter for deletion. Similar to the where clause of a SQL Delete statement.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' The Function deletes a record from the table p_AnnexDataLink
        ''' </summary>
        ''' <param name="p_annexdatalink">Object of type <see cref="p_AnnexDataLink"/>,it contains the values of the record to be deleted from the table.</param>
        ''' <param name="criteria">Optional parameter for deletion. Similar to the where clause of a SQL Delete statement.</param>
        ''' <param name="transaction">DbTransaction object to be considered while executing the query.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Delete(ByVal p_annexdatalink As p_AnnexDataLink, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand
            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from p_AnnexDataLink")
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where AnnexDataLinkId =  {0}", db.BuildParameterName("AnnexDataLinkId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            command = db.GetSqlStringCommand(sqlQuery.ToString)

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("AnnexDataLinkId"), DbType.Int32, p_annexdatalink.AnnexDataLinkId)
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
                    If Not (command.Connection Is Nothing) Then
                        If command.Connection.State = ConnectionState.Open Then
                            command.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve"
        ''' <summary>
        ''' The Function returns a generic list of objects of the database table p_AnnexDataLink
        ''' </summary>
        ''' <param name="criteria">Optional parameter.This is similar to the where clause of a SQL Select statement.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_AnnexDataLink)
            Dim sqlQuery As String = "select * from p_AnnexDataLink"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing
            Try
                reader = db.ExecuteReader(CommandType.Text, sqlQuery)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If (Not reader Is Nothing AndAlso Not reader.IsClosed) Then
                    reader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' The Function returns a generic list of objects of the database table p_AnnexDataLink
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Shared Function Retrieve() As List(Of p_AnnexDataLink)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' The Function returns a generic list of objects of the database table p_AnnexDataLink
        ''' </summary>
        ''' <param name="criteria">Optional parameter.This is similar to the where clause of a SQL Select statement.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of p_AnnexDataLink)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' The Function returns a single object of the database table p_AnnexDataLink
        ''' </summary>
        ''' <param name="annexdatalinkid">Uniquely identifies the record.</param>
        ''' <param name="connectionStringName">Name of the connection string of the database in config file.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function RetrieveByKey(ByVal annexdatalinkid As Integer, ByVal connectionStringName As String) As p_AnnexDataLink

            Dim returnList As List(Of p_AnnexDataLink) = Retrieve(String.Format("AnnexDataLinkId = {0}", annexdatalinkid), connectionStringName)
            If returnList.Count = 0 Then
                Return Nothing
            Else
                Return returnList(0)
            End If

        End Function

        ''' <summary>
        ''' The Function returns a single object of the database table p_AnnexDataLink
        ''' </summary>
        ''' <param name="annexdatalinkid">Uniquely identifies the record.</param>
        ''' <remarks></remarks>
        Public Overloads Shared Function RetrieveByKey(ByVal annexdatalinkid As Integer) As p_AnnexDataLink
            Return RetrieveByKey(annexdatalinkid, String.Empty)
        End Function

        ''' <summary>
        ''' The Function populates a generic list of objects from the DbDataReader.
        ''' </summary>
        ''' <param name="dataReader">DbDataReader object to be used for extracting values.</param>
        ''' <remarks></remarks>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_AnnexDataLink)
            Dim p_annexdatalinkList As New List(Of p_AnnexDataLink)
            Dim annexDataLink As p_AnnexDataLink
            While dataReader.Read()
                annexDataLink = New p_AnnexDataLink
                If Not IsDBNull(dataReader("AnnexDataLinkId")) Then
                    annexDataLink.AnnexDataLinkId = CInt(dataReader("AnnexDataLinkId"))
                End If

                If Not IsDBNull(dataReader("ColHeadingId")) Then
                    annexDataLink.ColHeadingId = CInt(dataReader("ColHeadingId"))
                End If

                If Not IsDBNull(dataReader("SchemeContributorId")) Then
                    annexDataLink.SchemeContributorId = CInt(dataReader("SchemeContributorId"))
                End If

                If Not IsDBNull(dataReader("CoefficientItemId")) Then
                    annexDataLink.CoefficientItemId = CInt(dataReader("CoefficientItemId"))
                End If

                If Not IsDBNull(dataReader("LinkColHeadingId")) Then
                    annexDataLink.LinkColHeadingId = CInt(dataReader("LinkColHeadingId"))
                End If

                If Not IsDBNull(dataReader("LinkSchemeContributorId")) Then
                    annexDataLink.LinkSchemeContributorId = CInt(dataReader("LinkSchemeContributorId"))
                End If

                If Not IsDBNull(dataReader("LinkCoefficientItemId")) Then
                    annexDataLink.LinkCoefficientItemId = CInt(dataReader("LinkCoefficientItemId"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    annexDataLink.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    annexDataLink.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    annexDataLink.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LasModifiedOn")) Then
                    annexDataLink.LasModifiedOn = CDate(dataReader("LasModifiedOn"))
                End If

                If Not IsDBNull(dataReader("PeriodicColId")) Then
                    annexDataLink.PeriodicColId = CInt(dataReader("PeriodicColId"))
                End If

                If Not IsDBNull(dataReader("LinkPeriodicColId")) Then
                    annexDataLink.LinkPeriodicColId = CInt(dataReader("LinkPeriodicColId"))
                End If

                p_annexdatalinkList.Add(annexDataLink)
            End While
            BuildList = p_annexdatalinkList
        End Function
#End Region

#Region "ToListOfObjects"


        ''' <summary>
        ''' The Function copies data from a dataTable to List of objects of type p_AnnexDataLink
        ''' </summary>
        ''' <param name="dt">DataTable from which values are to be copied.</param>
        ''' <remarks></remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_AnnexDataLink)
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If
            Dim rowCount As Integer
            Dim p_annexdatalinkList As List(Of p_AnnexDataLink) = New List(Of p_AnnexDataLink)
            Dim annexDataLink As p_AnnexDataLink = New p_AnnexDataLink
            Dim dr As DataRow
            Dim colList As PropertyInfo() = annexDataLink.GetType().GetProperties()
            For rowCount = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowCount)
                annexDataLink = New p_AnnexDataLink
                For Each prop As PropertyInfo In colList
                    If dr(prop.Name) Is DBNull.Value Then
                        prop.SetValue(annexDataLink, Nothing, Nothing)
                    Else
                        prop.SetValue(annexDataLink, dr(prop.Name), Nothing)
                    End If
                Next
                p_annexdatalinkList.Add(annexDataLink)
            Next

            annexDataLink = Nothing
            colList = Nothing
            ToListOfObjects = p_annexdatalinkList
        End Function

#End Region

#Region "ToDataTable"
        ''' <summary>
        ''' The Function copies data from List of objects of type p_AnnexDataLink to a DataTable
        ''' </summary>
        ''' <param name="p_annexdatalinkList">List of objects of type p_AnnexDataLink.</param>
        ''' <remarks></remarks>
        Public Shared Function ToDataTable(ByVal p_annexdatalinkList As List(Of p_AnnexDataLink)) As DataTable
            If (p_annexdatalinkList.Count = 0) Then
                Return Nothing
            End If
            Dim p_annexdatalinkProperties As PropertyInfo() = p_annexdatalinkList.Item(0).[GetType]().GetProperties()
            Dim p_annexdatalinksDataTable As DataTable = New DataTable()
            For count As Integer = 0 To p_annexdatalinkProperties.Length - 1
                Dim [property] As PropertyInfo = p_annexdatalinkProperties(count)
                If [property].PropertyType.IsGenericType Then
                    p_annexdatalinksDataTable.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    p_annexdatalinksDataTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            For count As Integer = 0 To p_annexdatalinkList.Count - 1
                Dim annexDataLinkItem As p_AnnexDataLink = p_annexdatalinkList(count)
                Dim p_annexdatalinkDataRow As DataRow = p_annexdatalinksDataTable.NewRow()
                For Each [property] As PropertyInfo In p_annexdatalinkProperties
                    If [property].GetValue(annexDataLinkItem, Nothing) Is Nothing Then
                        p_annexdatalinkDataRow([property].Name) = DBNull.Value
                    Else
                        p_annexdatalinkDataRow([property].Name) = [property].GetValue(annexDataLinkItem, Nothing)
                    End If
                Next
                p_annexdatalinksDataTable.Rows.Add(p_annexdatalinkDataRow)
            Next

            p_annexdatalinkProperties = Nothing
            ToDataTable = p_annexdatalinksDataTable
        End Function

#End Region

    End Class
End Namespace
