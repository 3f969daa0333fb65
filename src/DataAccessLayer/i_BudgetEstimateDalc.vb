#Region "Namespaces."

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.DataAccessLayer

#End Region

Namespace DataAccessLayer
    Public Class i_BudgetEstimateDalc

#Region "Insert Method"
        ''' <summary>
        ''' Inserts a record into the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to insert.</param>
        Public Overloads Shared Sub Insert(ByVal i_budgetestimate As i_BudgetEstimate)

            Dim BudgetEstimateId As Integer = 0
            Insert(i_budgetestimate, Nothing, String.Empty, BudgetEstimateId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to insert.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Sub Insert(ByVal i_budgetestimate As i_BudgetEstimate, ByVal connectionStringName As String)

            Dim BudgetEstimateId As Integer = 0
            Insert(i_budgetestimate, Nothing, connectionStringName, BudgetEstimateId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to insert.</param>
        ''' <param name="BudgetEstimateId">Return When Id Is Type Identity, We Can Get It From Database and assign it to passed variable</param>
        Public Overloads Shared Sub Insert(ByVal i_budgetestimate As i_BudgetEstimate, ByRef BudgetEstimateId As Integer)

            Insert(i_budgetestimate, Nothing, String.Empty, BudgetEstimateId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to insert.</param>
        ''' <param name="BudgetEstimateId">Return When Id Is Type Identity, We Can Get It From Database and assign it to passed variable</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Sub Insert(ByVal i_budgetestimate As i_BudgetEstimate, ByVal connectionStringName As String, ByRef BudgetEstimateId As Integer)

            Insert(i_budgetestimate, Nothing, connectionStringName, BudgetEstimateId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to insert.</param>
        ''' <param name="BudgetEstimateId">Return When Id Is Type Identity, We Can Get It From Database and assign it to passed variable</param>
        Public Overloads Shared Sub Insert(ByVal i_budgetestimate As i_BudgetEstimate, ByVal transaction As DbTransaction, ByRef BudgetEstimateId As Integer)

            Insert(i_budgetestimate, transaction, String.Empty, BudgetEstimateId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to insert.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Sub Insert(ByVal i_budgetestimate As i_BudgetEstimate, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim BudgetEstimateId As Integer = 0
            Insert(i_budgetestimate, transaction, connectionStringName, BudgetEstimateId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to insert.</param>
        Public Overloads Shared Sub Insert(ByVal i_budgetestimate As i_BudgetEstimate, ByVal transaction As DbTransaction)

            Dim BudgetEstimateId As Integer = 0
            Insert(i_budgetestimate, transaction, String.Empty, BudgetEstimateId)

        End Sub

        ''' <summary>
        ''' Inserts a record into the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to insert.</param>
        ''' <param name="BudgetEstimateId">Return When Id Is Type Identity, We Can Get It From Database and assign it to passed variable</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Sub Insert(ByVal i_budgetestimate As i_BudgetEstimate, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BudgetEstimateId As Integer)

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sql As New StringBuilder
            Dim o As Object

            sql.Append("insert into i_BudgetEstimate(")
            sql.Append("[OrgElementId], [OrgElementDepartmentId], [FinancialYearId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            sql.Append(String.Format("{0}", db.BuildParameterName("OrgElementId")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("OrgElementDepartmentId")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("FinancialYearId")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
            sql.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
            sql.Append(")")

            sql.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sql.ToString())

            If i_budgetestimate.OrgElementId IsNot Nothing Then
                o = i_budgetestimate.OrgElementId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, o)

            If i_budgetestimate.OrgElementDepartmentId IsNot Nothing Then
                o = i_budgetestimate.OrgElementDepartmentId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, o)

            If i_budgetestimate.FinancialYearId IsNot Nothing Then
                o = i_budgetestimate.FinancialYearId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FinancialYearId"), DbType.Int32, o)

            If i_budgetestimate.CreatedBy IsNot Nothing Then
                o = i_budgetestimate.CreatedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

            If i_budgetestimate.CreatedOn IsNot Nothing AndAlso i_budgetestimate.CreatedOn.Value <> DateTime.MinValue Then
                o = i_budgetestimate.CreatedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

            If i_budgetestimate.LastModifiedBy IsNot Nothing Then
                o = i_budgetestimate.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

            If i_budgetestimate.LastModifiedOn IsNot Nothing AndAlso i_budgetestimate.LastModifiedOn.Value <> DateTime.MinValue Then
                o = i_budgetestimate.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

            Try
                If transaction Is Nothing Then
                    BudgetEstimateId = CInt(db.ExecuteScalar(cmd))
                Else
                    BudgetEstimateId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub

#End Region

#Region "Update Method"
        ''' <summary>
        ''' Updates a record in the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to update.</param>
        Public Overloads Shared Function Update(ByVal i_budgetestimate As i_BudgetEstimate) As Integer

            Return (Update(i_budgetestimate, Nothing, Nothing, String.Empty))

        End Function

        ''' <summary>
        ''' Updates a record in the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to update.</param>
        Public Overloads Shared Function Update(ByVal i_budgetestimate As i_BudgetEstimate, ByVal transaction As DbTransaction) As Integer

            Return (Update(i_budgetestimate, Nothing, transaction, String.Empty))

        End Function

        ''' <summary>
        ''' Updates a record in the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to update.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Function Update(ByVal i_budgetestimate As i_BudgetEstimate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return (Update(i_budgetestimate, Nothing, transaction, connectionStringName))

        End Function

        ''' <summary>
        ''' Updates a record in the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to update.</param>
        ''' <param name="criteria">Conditions for updating records.</param>
        Public Overloads Shared Function Update(ByVal i_budgetestimate As i_BudgetEstimate, ByVal criteria As String) As Integer

            Return (Update(i_budgetestimate, criteria, Nothing, String.Empty))

        End Function

        ''' <summary>
        ''' Updates a record in the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to update.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <param name="criteria">Conditions for updating records.</param>
        Public Overloads Shared Function Update(ByVal i_budgetestimate As i_BudgetEstimate, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return (Update(i_budgetestimate, criteria, Nothing, connectionStringName))

        End Function

        ''' <summary>
        ''' Updates a record in the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to update.</param>
        ''' <param name="criteria">Conditions for updating records.</param>
        Public Overloads Shared Function Update(ByVal i_budgetestimate As i_BudgetEstimate, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return (Update(i_budgetestimate, criteria, transaction, String.Empty))

        End Function

        ''' <summary>
        ''' Updates a record in the i_BudgetEstimate table.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to update.</param>
        ''' <param name="criteria">Conditions for updating records.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Function Update(ByVal i_budgetestimate As i_BudgetEstimate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sql As New StringBuilder()

            If i_budgetestimate.OrgElementId IsNot Nothing Then
                If String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(String.Format("OrgElementId = {0}", db.BuildParameterName("OrgElementId")))
                Else
                    sql.Append(String.Format(", OrgElementId = {0}", db.BuildParameterName("OrgElementId")))
                End If
            End If

            If i_budgetestimate.OrgElementDepartmentId IsNot Nothing Then
                If String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(String.Format("OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId")))
                Else
                    sql.Append(String.Format(", OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId")))
                End If
            End If

            If i_budgetestimate.FinancialYearId IsNot Nothing Then
                If String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(String.Format("FinancialYearId = {0}", db.BuildParameterName("FinancialYearId")))
                Else
                    sql.Append(String.Format(", FinancialYearId = {0}", db.BuildParameterName("FinancialYearId")))
                End If
            End If

            If i_budgetestimate.CreatedBy IsNot Nothing Then
                If String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
                Else
                    sql.Append(String.Format(", CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
                End If
            End If

            If i_budgetestimate.CreatedOn IsNot Nothing Then
                If String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
                Else
                    sql.Append(String.Format(", CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
                End If
            End If

            If i_budgetestimate.LastModifiedBy IsNot Nothing Then
                If String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(String.Format("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
                Else
                    sql.Append(String.Format(", LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
                End If
            End If

            If i_budgetestimate.LastModifiedOn IsNot Nothing Then
                If String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
                Else
                    sql.Append(String.Format(", LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
                End If
            End If

            If sql.Length = 0 Then
                Return (0)
            End If

            If String.IsNullOrEmpty(criteria) Then
                sql.Append(String.Format("  where  BudgetEstimateId = {0}", db.BuildParameterName("BudgetEstimateId")))
            Else
                sql.Append(String.Format(" where {0}", criteria))
            End If

            sql.Insert(0, "update i_BudgetEstimate set ")

            cmd = db.GetSqlStringCommand(sql.ToString())

            If i_budgetestimate.OrgElementId IsNot Nothing Then
                If i_budgetestimate.OrgElementId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, i_budgetestimate.OrgElementId)
                End If
            End If

            If i_budgetestimate.OrgElementDepartmentId IsNot Nothing Then
                If i_budgetestimate.OrgElementDepartmentId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, i_budgetestimate.OrgElementDepartmentId)
                End If
            End If

            If i_budgetestimate.FinancialYearId IsNot Nothing Then
                If i_budgetestimate.FinancialYearId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("FinancialYearId"), DbType.Int32, i_budgetestimate.FinancialYearId)
                End If
            End If

            If i_budgetestimate.CreatedBy IsNot Nothing Then
                If i_budgetestimate.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, i_budgetestimate.CreatedBy)
                End If
            End If

            If i_budgetestimate.CreatedOn IsNot Nothing Then
                If i_budgetestimate.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_budgetestimate.CreatedOn)
                End If
            End If

            If i_budgetestimate.LastModifiedBy IsNot Nothing Then
                If i_budgetestimate.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_budgetestimate.LastModifiedBy)
                End If
            End If

            If i_budgetestimate.LastModifiedOn IsNot Nothing Then
                If i_budgetestimate.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_budgetestimate.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BudgetEstimateId"), DbType.Int32, i_budgetestimate.BudgetEstimateId)
            End If

            Dim result As Integer

            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(cmd)
                Else
                    result = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return (result)

        End Function

#End Region

#Region "Delete Methods"
        ''' <summary>
        ''' Deletes a record from the i_BudgetEstimate table by its primary key.
        ''' </summary>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to delete.</param>
        Public Overloads Shared Function Delete(ByVal i_budgetestimate As i_BudgetEstimate) As Integer

            Return (Delete(i_budgetestimate, Nothing, Nothing, String.Empty))

        End Function

        ''' <summary>
        ''' Deletes a record from the i_BudgetEstimate table by its primary key.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to delete.</param>
        Public Overloads Shared Function Delete(ByVal i_budgetestimate As i_BudgetEstimate, ByVal transaction As DbTransaction) As Integer

            Return (Delete(i_budgetestimate, Nothing, transaction, String.Empty))

        End Function

        ''' <summary>
        ''' Deletes a record from the i_BudgetEstimate table by its primary key.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to delete.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Function Delete(ByVal i_budgetestimate As i_BudgetEstimate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return (Delete(i_budgetestimate, Nothing, transaction, connectionStringName))

        End Function

        ''' <summary>
        ''' Deletes records from the i_BudgetEstimate table by the specified criteria.
        ''' </summary>
        ''' <param name="criteria">Conditions for deleting records.</param>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

            Return (Delete(Nothing, criteria, Nothing, String.Empty))

        End Function

        ''' <summary>
        ''' Deletes records from the i_BudgetEstimate table by the specified criteria.
        ''' </summary>
        ''' <param name="criteria">Conditions for deleting records.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return (Delete(Nothing, criteria, Nothing, connectionStringName))

        End Function

        ''' <summary>
        ''' Deletes records from the i_BudgetEstimate table by the specified criteria.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="criteria">Conditions for deleting records.</param>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return (Delete(Nothing, criteria, transaction, String.Empty))

        End Function

        ''' <summary>
        ''' Deletes records from the i_BudgetEstimate table by the specified criteria.
        ''' </summary>
        ''' <param name="transaction">Transaction Object.</param>
        ''' <param name="i_budgetestimate">i_BudgetEstimate object to delete.</param>
        ''' <param name="criteria">Conditions for deleting records.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Function Delete(ByVal i_budgetestimate As i_BudgetEstimate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sql As New StringBuilder()

            sql.AppendFormat("delete from i_BudgetEstimate", New Object() {})

            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where BudgetEstimateId =  {0}", db.BuildParameterName("BudgetEstimateId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sql.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BudgetEstimateId"), DbType.Int32, i_budgetestimate.BudgetEstimateId)
            End If

            Dim result As Integer

            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(cmd)
                Else
                    result = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return (result)

        End Function

#End Region

#Region "Retrieve Methods"
        ''' <summary>
        ''' Selects multiple records from the i_BudgetEstimate table by the specified criteria.
        ''' </summary>
        ''' <param name="criteria">Conditions for retrieving records.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_BudgetEstimate)

            Dim sql As String = "select * from i_BudgetEstimate"
            If Not String.IsNullOrEmpty(criteria) Then
                sql &= " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return (BuildList(dataReader))
            Catch ex As Exception
                Throw ex
            Finally
                If (Not (dataReader) Is Nothing) Then
                    If (Not (dataReader.IsClosed)) Then
                        dataReader.Close()
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' Selects multiple records from the i_BudgetEstimate table.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of i_BudgetEstimate)

            Return (Retrieve(String.Empty, String.Empty))

        End Function

        ''' <summary>
        ''' Selects multiple records from the i_BudgetEstimate table by the specified criteria.
        ''' </summary>
        ''' <param name="criteria">Conditions for retrieving records.</param>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of i_BudgetEstimate)

            Return (Retrieve(criteria, String.Empty))

        End Function

        ''' <summary>
        ''' Selects a single record from the i_BudgetEstimate table.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal budgetestimateid As Integer, ByVal connectionStringName As String) As i_BudgetEstimate

            Dim i_budgetestimateList As List(Of i_BudgetEstimate) = Retrieve(String.Format("BudgetEstimateId = {0}", budgetestimateid), connectionStringName)

            If (i_budgetestimateList.Count = 0) Then
                Return (Nothing)
            End If

            Return (i_budgetestimateList(0))

        End Function

        ''' <summary>
        ''' Selects a single record from the i_BudgetEstimate table.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal budgetestimateid As Integer) As i_BudgetEstimate

            Return (RetrieveByKey(budgetestimateid, String.Empty))

        End Function

#End Region

#Region "BuildList Method"

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_BudgetEstimate)

            Dim i_budgetestimateList As New List(Of i_BudgetEstimate)
            Dim i_budgetestimate As i_BudgetEstimate

            While (dataReader.Read())

                i_budgetestimate = New i_BudgetEstimate()

                If Not IsDBNull(dataReader("BudgetEstimateId")) Then
                    i_budgetestimate.BudgetEstimateId = CInt(dataReader("BudgetEstimateId"))
                End If

                If Not IsDBNull(dataReader("OrgElementId")) Then
                    i_budgetestimate.OrgElementId = CInt(dataReader("OrgElementId"))
                End If

                If Not IsDBNull(dataReader("OrgElementDepartmentId")) Then
                    i_budgetestimate.OrgElementDepartmentId = CInt(dataReader("OrgElementDepartmentId"))
                End If

                If Not IsDBNull(dataReader("FinancialYearId")) Then
                    i_budgetestimate.FinancialYearId = CInt(dataReader("FinancialYearId"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    i_budgetestimate.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    i_budgetestimate.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    i_budgetestimate.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    i_budgetestimate.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                i_budgetestimateList.Add(i_budgetestimate)

            End While

            Return (i_budgetestimateList)

        End Function

#End Region

#Region "Dynamic Builder Method"

        ''' <summary>
        ''' Convert a DataTable To List of i_BudgetEstimate Class.
        ''' </summary>
        ''' <param name="dt">DataTable</param>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_BudgetEstimate)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim dr As DataRow

            Dim i_budgetestimateList As New List(Of i_BudgetEstimate)
            Dim tmpi_BudgetEstimate As New i_BudgetEstimate()

            Dim properties As PropertyInfo() = tmpi_BudgetEstimate.[GetType]().GetProperties()

            For rowindex As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowindex)
                tmpi_BudgetEstimate = New i_BudgetEstimate()
                For Each p As PropertyInfo In properties

                    If dr(p.Name) Is DBNull.Value Then
                        p.SetValue(tmpi_BudgetEstimate, Nothing, Nothing)
                    Else
                        p.SetValue(tmpi_BudgetEstimate, dr(p.Name), Nothing)
                    End If
                Next

                i_budgetestimateList.Add(tmpi_BudgetEstimate)
            Next

            tmpi_BudgetEstimate = Nothing
            properties = Nothing

            Return i_budgetestimateList

        End Function
        ''' <summary>
        ''' Convert a List Of i_BudgetEstimate class To DataTable.
        ''' </summary>
        ''' <param name="i_budgetestimateList">List Of i_BudgetEstimate class</param>
        Public Shared Function ToDataTable(ByVal i_budgetestimateList As List(Of i_BudgetEstimate)) As DataTable

            If i_budgetestimateList.Count = 0 Then
                Return Nothing
            End If

            Dim dr As DataRow

            Dim properties As PropertyInfo() = i_budgetestimateList(0).GetType().GetProperties()
            Dim dt As New DataTable()

            Dim rowindex As Integer = 0
            Do While rowindex < properties.Length
                Dim p As PropertyInfo = properties(rowindex)
                If p.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(p.Name, Type.[GetType](p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
                End If
                rowindex += 1
            Loop

            Dim listItem As i_BudgetEstimate

            rowindex = 0
            Do While rowindex < i_budgetestimateList.Count
                listItem = i_budgetestimateList(rowindex)
                dr = dt.NewRow()
                For Each p As PropertyInfo In properties

                    If p.GetValue(listItem, Nothing) Is Nothing Then
                        dr(p.Name) = DBNull.Value
                    Else
                        dr(p.Name) = p.GetValue(listItem, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)
                rowindex += 1
            Loop

            dr = Nothing
            properties = Nothing

            Return dt

        End Function

#End Region

    End Class
End Namespace
