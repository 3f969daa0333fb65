#Region " Namespace Imports "
Imports System.Data
Imports System.Collections.Generic
Imports System.Text
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
    Public Class rp_EmployeeCountDalc

#Region "Constructor"
        Public Sub New()
        End Sub
#End Region

#Region " Insert Method "

        ''' <summary>
        ''' Inserts a record into the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        Public Shared Sub Insert(ByVal rp_employeecount As rp_EmployeeCount)
            Dim p As Integer = 0
            Insert(rp_employeecount, Nothing, String.Empty, p)
        End Sub

        ''' <summary>
        ''' Inserts a record into the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        Public Shared Sub Insert(ByVal rp_employeecount As rp_EmployeeCount, ByVal connectionStringName As String)
            Dim p As Integer = 0
            Insert(rp_employeecount, Nothing, connectionStringName, p)
        End Sub

        ''' <summary>
        ''' Inserts a record into the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="EmployeeCountId"> Holds the primary key field of the rp_employeecount object.</param>
        Public Shared Sub Insert(ByVal rp_employeecount As rp_EmployeeCount, ByRef EmployeeCountId As Integer)
            Insert(rp_employeecount, Nothing, String.Empty, EmployeeCountId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        ''' <param name="EmployeeCountId"> Holds the primary key field of the rp_employeecount object.</param>
        Public Shared Sub Insert(ByVal rp_employeecount As rp_EmployeeCount, ByVal connectionStringName As String, ByRef EmployeeCountId As Integer)
            Insert(rp_employeecount, Nothing, connectionStringName, EmployeeCountId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="EmployeeCountId"> Holds the primary key field of the rp_employeecount object.</param>
        Public Shared Sub Insert(ByVal rp_employeecount As rp_EmployeeCount, ByVal transaction As DbTransaction, ByRef EmployeeCountId As Integer)
            Insert(rp_employeecount, transaction, String.Empty, EmployeeCountId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        Public Shared Sub Insert(ByVal rp_employeecount As rp_EmployeeCount, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim p As Integer = 0
            Insert(rp_employeecount, transaction, connectionStringName, p)
        End Sub

        ''' <summary>
        ''' Inserts a record into the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        Public Shared Sub Insert(ByVal rp_employeecount As rp_EmployeeCount, ByVal transaction As DbTransaction)
            Dim p As Integer = 0
            Insert(rp_employeecount, transaction, String.Empty, p)
        End Sub

        ''' <summary>
        ''' Inserts a record into the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        ''' <param name="EmployeeCountId"> Holds the primary key field of the rp_EmployeeCount object.</param>
        Public Shared Sub Insert(ByVal rp_employeecount As rp_EmployeeCount, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EmployeeCountId As Integer)

            ' Create an instance of the Database object to connect to the DB
            Dim db As Database

            ' The Database class will automatically pick up the Connection String from the web.config file.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCmd As DbCommand
            Dim sqlQuery As New StringBuilder
            sqlQuery.Append("insert into rp_EmployeeCount(")
            sqlQuery.Append("[ReportDate], [EmployeeCount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("ReportDate"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("EmployeeCount"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            sqlQuery.Append(" select scope_identity()")

            dbCmd = db.GetSqlStringCommand(sqlQuery.ToString())

            Dim objValue As Object

            If rp_employeecount.ReportDate IsNot Nothing AndAlso rp_employeecount.ReportDate.Value <> DateTime.MinValue Then
                objValue = rp_employeecount.ReportDate
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCmd, db.BuildParameterName("ReportDate"), DbType.DateTime, objValue)
            If rp_employeecount.EmployeeCount IsNot Nothing Then
                objValue = rp_employeecount.EmployeeCount
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCmd, db.BuildParameterName("EmployeeCount"), DbType.Int32, objValue)
            If rp_employeecount.CreatedBy IsNot Nothing Then
                objValue = rp_employeecount.CreatedBy
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)
            If rp_employeecount.CreatedOn IsNot Nothing AndAlso rp_employeecount.CreatedOn.Value <> DateTime.MinValue Then
                objValue = rp_employeecount.CreatedOn
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)
            If rp_employeecount.LastModifiedBy IsNot Nothing Then
                objValue = rp_employeecount.LastModifiedBy
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)
            If rp_employeecount.LastModifiedOn IsNot Nothing AndAlso rp_employeecount.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = rp_employeecount.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            Try
                If transaction Is Nothing Then
                    EmployeeCountId = CInt(db.ExecuteScalar(dbCmd))
                Else
                    EmployeeCountId = CInt(db.ExecuteScalar(dbCmd, transaction))
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                If transaction Is Nothing Then
                    If dbCmd.Connection IsNot Nothing Then
                        If dbCmd.Connection.State = ConnectionState.Open Then
                            dbCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub

#End Region

#Region "Update Method "
        ''' <summary>
        ''' Updates a record in the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount"> A Model rp_EmployeeCount object.</param>
        Public Shared Function Update(ByVal rp_employeecount As rp_EmployeeCount) As Integer
            Return Update(rp_employeecount, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount"> A Model rp_EmployeeCount object.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        Public Shared Function Update(ByVal rp_employeecount As rp_EmployeeCount, ByVal transaction As DbTransaction) As Integer
            Return Update(rp_employeecount, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount"> A Model rp_EmployeeCount object.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        Public Shared Function Update(ByVal rp_employeecount As rp_EmployeeCount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(rp_employeecount, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount"> A Model rp_EmployeeCount object.</param>
        ''' <param name="criteria">A valid filter criteria.</param>
        Public Shared Function Update(ByVal rp_employeecount As rp_EmployeeCount, ByVal criteria As String) As Integer
            Return Update(rp_employeecount, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount"> A Model rp_EmployeeCount object.</param>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        Public Shared Function Update(ByVal rp_employeecount As rp_EmployeeCount, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(rp_employeecount, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount"> A Model rp_EmployeeCount object.</param>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        Public Shared Function Update(ByVal rp_employeecount As rp_EmployeeCount, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(rp_employeecount, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the rp_EmployeeCount table.
        ''' </summary>
        ''' <param name="rp_employeecount"> A Model rp_EmployeeCount object.</param>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        Public Shared Function Update(ByVal rp_employeecount As rp_EmployeeCount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Create an instance of the Database object to connect to the DB
            Dim db As Database

            ' The Database class will automatically pick up the Connection String from the web.config file.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCmd As DbCommand
            Dim sqlQuery As New StringBuilder
            If rp_employeecount.ReportDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ReportDate = {0}", db.BuildParameterName("ReportDate"))
            End If

            If rp_employeecount.EmployeeCount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("EmployeeCount = {0}", db.BuildParameterName("EmployeeCount"))
            End If

            If rp_employeecount.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If rp_employeecount.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If rp_employeecount.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If rp_employeecount.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If String.IsNullOrEmpty(sqlQuery.ToString()) Then
                Return 0
            End If

            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat("  where  EmployeeCountId = {0}", db.BuildParameterName("EmployeeCountId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sqlQuery.Insert(0, "update rp_EmployeeCount set ")

            dbCmd = db.GetSqlStringCommand(sqlQuery.ToString())

            If rp_employeecount.ReportDate IsNot Nothing Then
                If rp_employeecount.ReportDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("ReportDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("ReportDate"), DbType.DateTime, rp_employeecount.ReportDate)
                End If
            End If
            If rp_employeecount.EmployeeCount IsNot Nothing Then
                If rp_employeecount.EmployeeCount.Value = Integer.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("EmployeeCount"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("EmployeeCount"), DbType.Int32, rp_employeecount.EmployeeCount)
                End If
            End If
            If rp_employeecount.CreatedBy IsNot Nothing Then
                If rp_employeecount.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_employeecount.CreatedBy)
                End If
            End If
            If rp_employeecount.CreatedOn IsNot Nothing Then
                If rp_employeecount.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_employeecount.CreatedOn)
                End If
            End If
            If rp_employeecount.LastModifiedBy IsNot Nothing Then
                If rp_employeecount.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_employeecount.LastModifiedBy)
                End If
            End If
            If rp_employeecount.LastModifiedOn IsNot Nothing Then
                If rp_employeecount.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_employeecount.LastModifiedOn)
                End If
            End If


            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("EmployeeCountId"), DbType.Int32, rp_employeecount.EmployeeCountId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCmd)
                Else
                    Return db.ExecuteNonQuery(dbCmd, transaction)
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                If transaction Is Nothing Then
                    If dbCmd.Connection IsNot Nothing Then
                        If dbCmd.Connection.State = ConnectionState.Open Then
                            dbCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Delete Methods "

        ''' <summary>
        ''' Deletes a record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        Public Shared Function Delete(ByVal rp_employeecount As rp_EmployeeCount) As Integer
            Return Delete(rp_employeecount, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        Public Shared Function Delete(ByVal rp_employeecount As rp_EmployeeCount, ByVal transaction As DbTransaction) As Integer
            Return Delete(rp_employeecount, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        Public Shared Function Delete(ByVal rp_employeecount As rp_EmployeeCount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(rp_employeecount, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <param name="criteria">A valid filter criteria.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Deletes a record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <param name="rp_employeecount">A Model rp_EmployeeCount object.</param>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A Database connection String Name</param>
        Public Shared Function Delete(ByVal rp_employeecount As rp_EmployeeCount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Create an instance of the Database object to connect to the DB
            Dim db As Database

            ' The Database class will automatically pick up the Connection String from the web.config file.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCmd As DbCommand
            Dim sqlQuery As New StringBuilder

            sqlQuery.AppendFormat("delete from rp_EmployeeCount")

            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat(" where EmployeeCountId =  {0}", db.BuildParameterName("EmployeeCountId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCmd = db.GetSqlStringCommand(sqlQuery.ToString())

            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("EmployeeCountId"), DbType.Int32, rp_employeecount.EmployeeCountId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCmd)
                Else
                    Return db.ExecuteNonQuery(dbCmd, transaction)
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                If transaction Is Nothing Then
                    If dbCmd.Connection IsNot Nothing Then
                        If dbCmd.Connection.State = ConnectionState.Open Then
                            dbCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region " Retrieve Methods "

        ''' <summary>
        ''' Retrieves a single record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <returns>A Collection of rp_EmployeeCount objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rp_EmployeeCount)

            Dim sqlQuery As String = "select * from rp_EmployeeCount"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If

            ' Create an instance of the Database object to connect to the DB
            Dim db As Database

            ' The Database class will automatically pick up the Connection String from the web.config file.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw (ex)
            Finally
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' Retrieves a single record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <returns>A Collection of rp_EmployeeCount objects.</returns>

        Public Shared Function Retrieve() As List(Of rp_EmployeeCount)

            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a single record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <returns>A Collection of rp_EmployeeCount objects.</returns>

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of rp_EmployeeCount)

            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a single record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <param name="employeecountid">A unique identifier for this table.</param>
        ''' <param name="connectionStringName">A Database connection String Name.</param>
        ''' <returns>A rp_EmployeeCount object.</returns>

        Public Shared Function RetrieveByKey(ByVal employeecountid As Integer, ByVal connectionStringName As String) As rp_EmployeeCount

            Dim list As List(Of rp_EmployeeCount) = Retrieve(String.Format("EmployeeCountId = {0}", employeecountid), connectionStringName)

            If list.Count = 0 Then
                Return Nothing
            End If
            Return list(0)
        End Function

        ''' <summary>
        ''' Retrieves a single record from the rp_EmployeeCount table by a composite primary key.
        ''' </summary>
        ''' <param name="employeecountid">A unique identifier for this table.</param>
        ''' <returns>A rp_EmployeeCount object.</returns>

        Public Shared Function RetrieveByKey(ByVal employeecountid As Integer) As rp_EmployeeCount

            Return RetrieveByKey(employeecountid, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a collection object rp_EmployeeCount
        ''' </summary>
        ''' <returns>A Collection of rp_EmployeeCount objects.</returns>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of rp_EmployeeCount)
            Dim prevaultlist As New List(Of rp_EmployeeCount)

            While dataReader.Read()
                Dim modelrp_employeecount As New rp_EmployeeCount

                If (Not IsDBNull(dataReader("EmployeeCountId"))) Then
                    modelrp_employeecount.EmployeeCountId = CType(dataReader("EmployeeCountId"), Integer)
                End If
                If (Not IsDBNull(dataReader("ReportDate"))) Then
                    modelrp_employeecount.ReportDate = CType(dataReader("ReportDate"), DateTime)
                End If
                If (Not IsDBNull(dataReader("EmployeeCount"))) Then
                    modelrp_employeecount.EmployeeCount = CType(dataReader("EmployeeCount"), Integer)
                End If
                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    modelrp_employeecount.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    modelrp_employeecount.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                    modelrp_employeecount.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    modelrp_employeecount.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                prevaultlist.Add(modelrp_employeecount)
            End While

            Return prevaultlist
        End Function

#End Region

#Region " To Collection "
        ''' <summary>
        ''' This method builds a generic collection of type Lists(Of Model.rp_EmployeeCount) objects 
        ''' from a passed in DataTable object.
        ''' </summary>
        ''' <param name="dt">A populated DataTable object of rp_EmployeeCount objects.</param>
        ''' <returns>A Generic Collection of rp_EmployeeCount objects.</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rp_EmployeeCount)
            If (dt.Rows.Count = 0) Then Return Nothing
            Dim rp_employeecountList As New List(Of rp_EmployeeCount)
            Dim modelrp_employeecount As New rp_EmployeeCount
            Dim propertyInfo() As Reflection.PropertyInfo
            propertyInfo = modelrp_employeecount.[GetType]().GetProperties()
            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                modelrp_employeecount = New rp_EmployeeCount

                For Each pi As Reflection.PropertyInfo In propertyInfo
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(modelrp_employeecount, Nothing, Nothing)
                    Else
                        pi.SetValue(modelrp_employeecount, dr(pi.Name), Nothing)
                    End If
                Next
                rp_employeecountList.Add(modelrp_employeecount)
            Next
            modelrp_employeecount = Nothing
            propertyInfo = Nothing
            Return rp_employeecountList
        End Function

#End Region

#Region " To DataTable "
        ''' <summary>
        ''' This method builds a DataTable from a List of Model.rp_EmployeeCount objects.
        ''' </summary>
        ''' <param name="rp_employeecountList">A Generic Collection of rp_EmployeeCount objects.</param>
        ''' <returns>A DataTable built from a List of rp_EmployeeCount objects.</returns>
        Public Shared Function ToDataTable(ByVal rp_employeecountList As List(Of rp_EmployeeCount)) As DataTable
            If rp_employeecountList.Count = 0 Then Return Nothing
            Dim propertyInfo() As Reflection.PropertyInfo
            propertyInfo = rp_employeecountList.Item(0).[GetType]().GetProperties()
            Dim dt As New DataTable
            Dim i As Integer
            While i < propertyInfo.Length
                If propertyInfo(i).PropertyType.IsGenericType = True Then     ' If Type is Generic
                    dt.Columns.Add(New DataColumn(propertyInfo(i).Name, Type.GetType(propertyInfo(i).PropertyType.ToString.Substring(propertyInfo(i).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else     ' else type is not generic
                    dt.Columns.Add(New DataColumn(propertyInfo(i).Name, propertyInfo(i).PropertyType))
                End If
                i = i + 1
            End While

            Dim drow As DataRow
            i = 0
            While i < rp_employeecountList.Count
                Dim modelrp_employeecount As rp_EmployeeCount = rp_employeecountList(i)
                drow = dt.NewRow()
                For Each pi As Reflection.PropertyInfo In propertyInfo
                    If pi.GetValue(modelrp_employeecount, Nothing) Is Nothing Then
                        drow(pi.Name) = DBNull.Value
                    Else
                        drow(pi.Name) = pi.GetValue(modelrp_employeecount, Nothing)
                    End If
                Next
                dt.Rows.Add(drow)
                i = i + 1
            End While
            drow = Nothing
            propertyInfo = Nothing
            Return dt
        End Function

#End Region

#Region " Custom Methods "

#End Region

    End Class

End Namespace
