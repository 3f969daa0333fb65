#Region "Namespaces"

Imports System
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
    Public Class h_EmployeeRefereesDalc


#Region "Insert Method 1"
        ''' <summary>
        ''' Method Insert
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to insert</param>
        Public Shared Sub Insert(ByVal h_employeereferees As h_EmployeeReferees)
            Dim EmployeeRefereeId As Integer = 0
            Insert(h_employeereferees, Nothing, String.Empty, EmployeeRefereeId)
        End Sub
#End Region

#Region "Insert Method 2"
        ''' <summary>
        ''' Method Insert
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to insert</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        Public Shared Sub Insert(ByVal h_employeereferees As h_EmployeeReferees, ByVal connectionStringName As String)
            Dim EmployeeRefereeId As Integer = 0
            Insert(h_employeereferees, Nothing, connectionStringName, EmployeeRefereeId)
        End Sub
#End Region

#Region "Insert Method 3"
        ''' <summary>
        ''' Method Insert
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to insert</param>
        ''' <param name="EmployeeRefereeId"></param>
        Public Shared Sub Insert(ByVal h_employeereferees As h_EmployeeReferees, ByRef EmployeeRefereeId As Integer)
            Insert(h_employeereferees, Nothing, String.Empty, EmployeeRefereeId)
        End Sub
#End Region

#Region "Insert Method 4"
        ''' <summary>
        ''' Method Insert
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to insert</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="EmployeeRefereeId"></param>
        Public Shared Sub Insert(ByVal h_employeereferees As h_EmployeeReferees, ByVal connectionStringName As String, ByRef EmployeeRefereeId As Integer)
            Insert(h_employeereferees, Nothing, connectionStringName, EmployeeRefereeId)
        End Sub
#End Region

#Region "Insert Method 5"
        ''' <summary>
        ''' Method Insert
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to insert</param>
        ''' <param name="transaction">The transaction object.</param>
        ''' <param name="EmployeeRefereeId"></param>
        Public Shared Sub Insert(ByVal h_employeereferees As h_EmployeeReferees, ByVal transaction As DbTransaction, ByRef EmployeeRefereeId As Integer)
            Insert(h_employeereferees, transaction, String.Empty, EmployeeRefereeId)
        End Sub
#End Region

#Region "Insert Method 6"
        ''' <summary>
        ''' Method Insert
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to insert</param>
        ''' <param name="transaction">The transaction object.</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        Public Shared Sub Insert(ByVal h_employeereferees As h_EmployeeReferees, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim EmployeeRefereeId As Integer = 0
            Insert(h_employeereferees, transaction, connectionStringName, EmployeeRefereeId)
        End Sub
#End Region

#Region "Insert Method 7"
        ''' <summary>
        ''' Method Insert
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to insert</param>
        ''' <param name="transaction">The Transaction object.</param>
        Public Shared Sub Insert(ByVal h_employeereferees As h_EmployeeReferees, _
                                 ByVal transaction As DbTransaction)
            Dim EmployeeRefereeId As Integer = 0
            Insert(h_employeereferees, transaction, String.Empty, EmployeeRefereeId)
        End Sub
#End Region

#Region "Insert Method 8"
        ''' <summary>
        ''' Method Insert
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to insert</param>
        ''' <param name="transaction">The Transaction object.</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="EmployeeRefereeId">OnGetNextId Id Value As Int32</param>
        Public Shared Sub Insert(ByVal h_employeereferees As h_EmployeeReferees, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EmployeeRefereeId As Integer)
            '// Create a Database object.
            '
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            '
            '// Create a DbCommand object and the SQL statement to do inserting.
            '
            Dim cmd As DbCommand
            Dim sqlCmd As New StringBuilder()

            sqlCmd.Append("insert into ")
            sqlCmd.Append("h_EmployeeReferees(")
            sqlCmd.Append("[EmployeeId], [Name], [Designation], [HomeAddressId], [OfficialAddressId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCmd.Append(") values( ")
            sqlCmd.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Name"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Designation"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("HomeAddressId"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("OfficialAddressId"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCmd.Append(")")

            sqlCmd.Append(" select scope_identity()")

            cmd = db.GetSqlStringCommand(sqlCmd.ToString())


            Dim paramValue As Object

            If h_employeereferees.EmployeeId.HasValue Then
                paramValue = h_employeereferees.EmployeeId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, paramValue)


            If Not h_employeereferees.Name Is Nothing Then
                paramValue = h_employeereferees.Name
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.[String], paramValue)


            If Not h_employeereferees.Designation Is Nothing Then
                paramValue = h_employeereferees.Designation
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Designation"), DbType.[String], paramValue)


            If h_employeereferees.HomeAddressId.HasValue Then
                paramValue = h_employeereferees.HomeAddressId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("HomeAddressId"), DbType.Int32, paramValue)


            If h_employeereferees.OfficialAddressId.HasValue Then
                paramValue = h_employeereferees.OfficialAddressId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OfficialAddressId"), DbType.Int32, paramValue)


            If h_employeereferees.CreatedBy.HasValue Then
                paramValue = h_employeereferees.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)


            If h_employeereferees.CreatedOn.HasValue AndAlso h_employeereferees.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = h_employeereferees.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)


            If h_employeereferees.LastModifiedBy.HasValue Then
                paramValue = h_employeereferees.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)


            If h_employeereferees.LastModifiedOn.HasValue AndAlso h_employeereferees.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = h_employeereferees.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


            Try
                If transaction Is Nothing Then
                    EmployeeRefereeId = CType(db.ExecuteScalar(cmd), Integer)
                Else
                    EmployeeRefereeId = CType(db.ExecuteScalar(cmd, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub
#End Region

#Region "Update"
        ''' <summary>
        ''' Method Update
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to update</param>
        Public Shared Function Update(ByVal h_employeereferees As h_EmployeeReferees) As Integer
            Return Update(h_employeereferees, Nothing, Nothing, String.Empty)
        End Function
#End Region

#Region "Update"
        ''' <summary>
        ''' Method Update
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to update</param>
        ''' <param name="transaction">The transaction object.</param>
        Public Shared Function Update(ByVal h_employeereferees As h_EmployeeReferees, ByVal transaction As DbTransaction) As Integer
            Return Update(h_employeereferees, Nothing, transaction, String.Empty)
        End Function
#End Region

#Region "Update"
        ''' <summary>
        ''' Method Update
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to update</param>
        ''' <param name="transaction">The transaction object.</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        Public Shared Function Update(ByVal h_employeereferees As h_EmployeeReferees, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(h_employeereferees, Nothing, transaction, connectionStringName)
        End Function
#End Region

#Region "Update Method 2"
        ''' <summary>
        ''' Method Update
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to update</param>
        ''' <param name="criteria">The update criteria.</param>
        Public Shared Function Update(ByVal h_employeereferees As h_EmployeeReferees, ByVal criteria As String) As Integer
            Return Update(h_employeereferees, criteria, Nothing, String.Empty)
        End Function
#End Region

#Region "Update Method 3"
        ''' <summary>
        ''' Method Update
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to update</param>
        ''' <param name="criteria">The update criteria.</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        Public Shared Function Update(ByVal h_employeereferees As h_EmployeeReferees, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(h_employeereferees, criteria, Nothing, connectionStringName)
        End Function
#End Region

#Region "Update Method 4"
        ''' <summary>
        ''' Method Update
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to update</param>
        ''' <param name="criteria">The update criteria.</param>
        ''' <param name="transaction">The transaction object.</param>
        Public Shared Function Update(ByVal h_employeereferees As h_EmployeeReferees, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(h_employeereferees, criteria, transaction, String.Empty)
        End Function
#End Region

#Region "Update Method 5"
        ''' <summary>
        ''' Method Update
        ''' </summary>
        ''' <param name="h_employeereferees">h_EmployeeReferees entity object to update</param>
        ''' <param name="criteria">The update criteria.</param>
        ''' <param name="transaction">The transaction object.</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        Public Shared Function Update(ByVal h_employeereferees As h_EmployeeReferees, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            '// Create a Database object.
            '
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            '
            '// Create a DbCommand object and the SQL statement to do updating.
            '
            Dim cmd As DbCommand
            Dim sqlCmd As New StringBuilder()
            If h_employeereferees.EmployeeId.HasValue Then
                ' Append the comma.
                '
                If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If
            If Not h_employeereferees.Name Is Nothing Then
                ' Append the comma.
                '
                If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If
            If Not h_employeereferees.Designation Is Nothing Then
                ' Append the comma.
                '
                If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("Designation = {0}", db.BuildParameterName("Designation"))
            End If
            If h_employeereferees.HomeAddressId.HasValue Then
                ' Append the comma.
                '
                If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("HomeAddressId = {0}", db.BuildParameterName("HomeAddressId"))
            End If
            If h_employeereferees.OfficialAddressId.HasValue Then
                ' Append the comma.
                '
                If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("OfficialAddressId = {0}", db.BuildParameterName("OfficialAddressId"))
            End If
            If h_employeereferees.CreatedBy.HasValue Then
                ' Append the comma.
                '
                If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If h_employeereferees.CreatedOn.HasValue Then
                ' Append the comma.
                '
                If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If h_employeereferees.LastModifiedBy.HasValue Then
                ' Append the comma.
                '
                If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If h_employeereferees.LastModifiedOn.HasValue Then
                ' Append the comma.
                '
                If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sqlCmd.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat("  where  EmployeeRefereeId = {0}", db.BuildParameterName("EmployeeRefereeId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If

            'And finally append the start of the SQL command.
            sqlCmd.Insert(0, "update h_EmployeeReferees set ")

            cmd = db.GetSqlStringCommand(sqlCmd.ToString())

            '
            '// For each parameter, check if the parameter is set to a non-null value,
            '// then add the parameter. If the parameter is set to a null value, add the
            '// parameter with a DbNull.Value. If the parameter is not passed in,
            '// we will assume to use the existing column value.
            '
            If h_employeereferees.EmployeeId.HasValue Then
                If h_employeereferees.EmployeeId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, h_employeereferees.EmployeeId)
                End If
            End If
            If Not h_employeereferees.Name Is Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.[String], h_employeereferees.Name)
            End If
            If Not h_employeereferees.Designation Is Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Designation"), DbType.[String], h_employeereferees.Designation)
            End If
            If h_employeereferees.HomeAddressId.HasValue Then
                If h_employeereferees.HomeAddressId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("HomeAddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("HomeAddressId"), DbType.Int32, h_employeereferees.HomeAddressId)
                End If
            End If
            If h_employeereferees.OfficialAddressId.HasValue Then
                If h_employeereferees.OfficialAddressId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("OfficialAddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OfficialAddressId"), DbType.Int32, h_employeereferees.OfficialAddressId)
                End If
            End If
            If h_employeereferees.CreatedBy.HasValue Then
                If h_employeereferees.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, h_employeereferees.CreatedBy)
                End If
            End If
            If h_employeereferees.CreatedOn.HasValue Then
                If h_employeereferees.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_employeereferees.CreatedOn)
                End If
            End If
            If h_employeereferees.LastModifiedBy.HasValue Then
                If h_employeereferees.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_employeereferees.LastModifiedBy)
                End If
            End If
            If h_employeereferees.LastModifiedOn.HasValue Then
                If h_employeereferees.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_employeereferees.LastModifiedOn)
                End If
            End If

            '//
            '// For each primary key that is used as the search criteria, we must create
            '// a parameter and set its value to the primary key.
            '//
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("EmployeeRefereeId"), DbType.Int32, h_employeereferees.EmployeeRefereeId)
            End If
            '
            '// Execute the command.
            '
            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(cmd)
                Else
                    rowsAffected = db.ExecuteNonQuery(cmd, transaction)

                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try

            '
            '// Return the rows affected count.
            '
            Return rowsAffected
        End Function
#End Region

#Region "Delete"
        ''' <summary>
        ''' Method Delete
        ''' </summary>
        ''' <param name="h_employeereferees">Original h_EmployeeReferees entity object</param>
        Public Shared Function Delete(ByVal h_employeereferees As h_EmployeeReferees) As Integer
            Return Delete(h_employeereferees, Nothing, Nothing, String.Empty)
        End Function
#End Region

#Region "Delete"
        ''' <summary>
        ''' Method Delete
        ''' </summary>
        ''' <param name="h_employeereferees">Original h_EmployeeReferees entity object</param>
        ''' <param name="transaction">The transaction object.</param>
        Public Shared Function Delete(ByVal h_employeereferees As h_EmployeeReferees, ByVal transaction As DbTransaction) As Integer
            Return Delete(h_employeereferees, Nothing, transaction, String.Empty)
        End Function
#End Region

#Region "Delete"
        ''' <summary>
        ''' Method Delete
        ''' </summary>
        ''' <param name="h_employeereferees">Original h_EmployeeReferees entity object</param>
        ''' <param name="transaction">The transaction object.</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        Public Shared Function Delete(ByVal h_employeereferees As h_EmployeeReferees, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(h_employeereferees, Nothing, transaction, connectionStringName)
        End Function
#End Region

#Region "Delete Method 2"
        ''' <summary>
        ''' Method Delete
        ''' </summary>
        ''' <param name="criteria">The delete criteria.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function
#End Region

#Region "Delete Method 3"
        ''' <summary>
        ''' Method Delete
        ''' </summary>
        ''' <param name="criteria">The delete criteria.</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
#End Region

#Region "Delete Method 4"
        ''' <summary>
        ''' Method Delete
        ''' </summary>
        ''' <param name="criteria">The delete criteria.</param>
        ''' <param name="transaction">The transaction object.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function
#End Region

#Region "Delete Method 5"
        ''' <summary>
        ''' Method Delete
        ''' </summary>
        ''' <param name="h_employeereferees">The reference of entity object to delete.</param>
        ''' <param name="criteria">The delete criteria.</param>
        ''' <param name="transaction">The transaction object.</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        Public Shared Function Delete(ByVal h_employeereferees As h_EmployeeReferees, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


            '
            '// Create a Database object.
            '
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            '
            '// Create a DbCommand object and the SQL statement to do deleting.
            '
            Dim cmd As DbCommand
            Dim sqlCmd As StringBuilder = New StringBuilder()
            sqlCmd.AppendFormat("delete from h_EmployeeReferees")

            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat(" where EmployeeRefereeId =  {0}", db.BuildParameterName("EmployeeRefereeId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlCmd.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("EmployeeRefereeId"), DbType.Int32, h_employeereferees.EmployeeRefereeId)
            End If

            '
            '// Execute the command.
            '
            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(cmd)
                Else
                    rowsAffected = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try

            '
            '// Return the number of affected rows.
            '
            Return rowsAffected
        End Function
#End Region

#Region "Retrieve"

        ''' <summary>
        ''' Method Retrieve
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <returns></returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_EmployeeReferees)
            '
            '// Create the SQL statement to do selecting.
            '
            Dim sqlCmd As String = "select * from h_EmployeeReferees"
            '
            '// Append the WHERE clause if search criteria is not null and empty.
            '
            If Not [String].IsNullOrEmpty(criteria) Then
                sqlCmd += (" where " & criteria)
            End If
            '
            '// Create a Database object.
            '
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            '
            '// Execute the command.
            '
            Dim dbReader As DbDataReader = Nothing
            Try
                dbReader = CType(db.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)

                '
                '// Get the data in the form of h_EmployeeReferees objects.
                '
                Return BuildList(dbReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not (dbReader Is Nothing) AndAlso dbReader.IsClosed = False Then
                    dbReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Method Retrieve
        ''' </summary>
        ''' <returns></returns>
        Public Shared Function Retrieve() As List(Of h_EmployeeReferees)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Method Retrieve
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <returns></returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_EmployeeReferees)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Method RetrieveByKey
        ''' </summary>
        ''' <param name="employeerefereeid"></param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <returns></returns>
        Public Shared Function RetrieveByKey(ByVal employeerefereeid As Integer, ByVal connectionStringName As String) As h_EmployeeReferees

            Dim result As List(Of h_EmployeeReferees) = Retrieve(String.Format("EmployeeRefereeId = {0}", employeerefereeid), connectionStringName)
            If result.Count = 0 Then
                Return Nothing
            Else
                Return result(0)
            End If
        End Function

        ''' <summary>
        ''' Method RetrieveByKey
        ''' </summary>
        ''' <param name="employeerefereeid"></param>
        ''' <returns></returns>
        Public Shared Function RetrieveByKey(ByVal employeerefereeid As Integer) As h_EmployeeReferees
            Return RetrieveByKey(employeerefereeid, String.Empty)
        End Function

#End Region
#Region "BuildList"
        ''' <summary>
        ''' BuildList
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_EmployeeReferees)
            ' Create an object for h_EmployeeReferees.
            '
            Dim list As New List(Of h_EmployeeReferees)()
            Dim h_employeereferees As h_EmployeeReferees
            While dataReader.Read()
                '
                '// Create a new instance of h_EmployeeReferees class.
                '
                h_employeereferees = New h_EmployeeReferees()

                If Not IsDBNull(dataReader("EmployeeRefereeId")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.EmployeeRefereeId = CInt(dataReader("EmployeeRefereeId"))
                End If

                If Not IsDBNull(dataReader("EmployeeId")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.EmployeeId = CInt(dataReader("EmployeeId"))
                End If
                If Not IsDBNull(dataReader("Name")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.Name = CStr(dataReader("Name"))
                End If
                If Not IsDBNull(dataReader("Designation")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.Designation = CStr(dataReader("Designation"))
                End If
                If Not IsDBNull(dataReader("HomeAddressId")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.HomeAddressId = CInt(dataReader("HomeAddressId"))
                End If
                If Not IsDBNull(dataReader("OfficialAddressId")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.OfficialAddressId = CInt(dataReader("OfficialAddressId"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    '
                    '// Assign data read from the database to the entity variable.
                    '
                    h_employeereferees.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                '
                '// Add to the list.
                '
                list.Add(h_employeereferees)
            End While

            '
            '// Return the h_EmployeeReferees list.
            '
            Return list
        End Function
#End Region

#Region "ToListOfObjects"
        ''' <summary>
        ''' Method ToListOfObjects. this will convert the table to list of objects
        ''' </summary>
        ''' <param name="dt"></param>
        ''' <returns></returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_EmployeeReferees)
            ' Check if the datatable has 0 return null
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim objh_employeerefereesList As New List(Of h_EmployeeReferees)()
            Dim h_employeerefereesObject As New h_EmployeeReferees()
            Dim objPropertyInfo As System.Reflection.PropertyInfo() = h_employeerefereesObject.[GetType]().GetProperties()

            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                h_employeerefereesObject = New h_EmployeeReferees()

                For Each info As System.Reflection.PropertyInfo In objPropertyInfo
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(h_employeerefereesObject, Nothing, Nothing)
                    Else
                        info.SetValue(h_employeerefereesObject, dr(info.Name), Nothing)
                    End If
                Next
                objh_employeerefereesList.Add(h_employeerefereesObject)
            Next

            h_employeerefereesObject = Nothing
            objPropertyInfo = Nothing

            Return objh_employeerefereesList

        End Function
#End Region

#Region "ToDataTable"
        ''' <summary>
        ''' Method ToDataTable. this will convert the list of objects to a table
        ''' </summary>
        ''' <param name="h_employeerefereesList"></param>
        ''' <returns></returns>
        Public Shared Function ToDataTable(ByVal h_employeerefereesList As List(Of h_EmployeeReferees)) As DataTable
            ' Check if the list has 0 return null
            If h_employeerefereesList.Count = 0 Then
                Return Nothing
            End If
            Dim objPropertyInfo As System.Reflection.PropertyInfo() = h_employeerefereesList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()

            For Each info As System.Reflection.PropertyInfo In objPropertyInfo
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
            Next

            Dim dr As DataRow
            Dim h_employeerefereesObject As h_EmployeeReferees
            For i As Integer = 0 To h_employeerefereesList.Count - 1
                h_employeerefereesObject = h_employeerefereesList(i)
                dr = dt.NewRow()

                For Each info As System.Reflection.PropertyInfo In objPropertyInfo
                    If info.GetValue(h_employeerefereesObject, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(h_employeerefereesObject, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next

            dr = Nothing
            objPropertyInfo = Nothing

            Return dt

        End Function
#End Region
    End Class
End Namespace
