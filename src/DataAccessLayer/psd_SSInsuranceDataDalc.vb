Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model



Namespace DataAccessLayer
Public Class psd_SSInsuranceDataDalc

#Region "Insert Method  ..."

    ''' <summary>
    ''' This method insert an instance of psd_SSInsuranceData class  into the database.
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData that needs to be inserted into the database as a row in the associated database table.</param>
    Public Shared Sub Insert(ByVal psd_ssinsurancedata As psd_SSInsuranceData)
        Dim ssinsurancedataid As Int32 = 0
        Insert(psd_ssinsurancedata, Nothing, String.Empty, ssinsurancedataid)
    End Sub

    ''' <summary>
    ''' This method insert an instance of psd_SSInsuranceData class  into the database.
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData that needs to be inserted into the database as a row in the associated database table.</param>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    Public Shared Sub Insert(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal connectionStringName As String)
        Dim ssinsurancedataid As Int32 = 0
        Insert(psd_ssinsurancedata, Nothing, connectionStringName, ssinsurancedataid)
    End Sub

    ''' <summary>
    ''' This method insert an instance of psd_SSInsuranceData class  into the database.
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData that needs to be inserted into the database as a row in the associated database table.</param>
    ''' <param name="ssinsurancedataid">An Output parameter that would contain the newly inserted SSInsuranceDataId after the insert operation has taken place.</param>
    Public Shared Sub Insert(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByRef SSInsuranceDataId As Int32)
        Insert(psd_ssinsurancedata, Nothing, String.Empty, SSInsuranceDataId)
    End Sub

    ''' <summary>
    ''' This method insert an instance of psd_SSInsuranceData class  into the database.
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData that needs to be inserted into the database as a row in the associated database table.</param>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    ''' <param name="ssinsurancedataid">An Output parameter that would contain the newly inserted SSInsuranceDataId after the insert operation has taken place.</param>
    Public Shared Sub Insert(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal connectionStringName As String, ByRef SSInsuranceDataId As Int32)
        Insert(psd_ssinsurancedata, Nothing, connectionStringName, SSInsuranceDataId)
    End Sub

    ''' <summary>
    ''' This method insert an instance of psd_SSInsuranceData class  into the database.
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData that needs to be inserted into the database as a row in the associated database table.</param>
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    ''' <param name="ssinsurancedataid">An Output parameter that would contain the newly inserted SSInsuranceDataId after the insert operation has taken place.</param>
    Public Shared Sub Insert(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal transaction As DbTransaction, ByRef SSInsuranceDataId As Int32)
        Insert(psd_ssinsurancedata, transaction, String.Empty, SSInsuranceDataId)
    End Sub

    ''' <summary>
    ''' This method insert an instance of psd_SSInsuranceData class  into the database.
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData that needs to be inserted into the database as a row in the associated database table.</param>
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    Public Shared Sub Insert(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim SSInsuranceDataId As Int32 = 0
        Insert(psd_ssinsurancedata, transaction, connectionStringName, SSInsuranceDataId)
    End Sub

    ''' <summary>
    ''' This method insert an instance of psd_SSInsuranceData class  into the database.
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData that needs to be inserted into the database as a row in the associated database table.</param>
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    Public Shared Sub Insert(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal transaction As DbTransaction)
        Dim ssinsurancedataid As Int32 = 0
        Insert(psd_ssinsurancedata, transaction, String.Empty, ssinsurancedataid)
    End Sub


    ''' <summary>
    ''' This method insert an instance of psd_SSInsuranceData class  into the database.
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData that needs to be inserted into the database as a row in the associated database table.</param>
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    ''' <param name="ssinsurancedataid">An Output parameter that would contain the newly inserted SSInsuranceDataId after the insert operation has taken place.</param>
    Public Shared Sub Insert(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SSInsuranceDataId As Int32)
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim o As Object
        Dim sqlCommand As StringBuilder = New StringBuilder

        sqlCommand.Append("insert into psd_SSInsuranceData(")
        sqlCommand.Append("[BankId], [SSInsuranceConfigId], [AnalysisDate], [DataValue]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("BankId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SSInsuranceConfigId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AnalysisDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DataValue"))
        sqlCommand.Append(")")
        sqlCommand.Append(" select scope_identity()")


        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        'BankId
        If (psd_ssinsurancedata.BankId.HasValue) Then
            o = psd_ssinsurancedata.BankId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, o)
        'SSInsuranceConfigId
        If (psd_ssinsurancedata.SSInsuranceConfigId.HasValue) Then
            o = psd_ssinsurancedata.SSInsuranceConfigId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("SSInsuranceConfigId"), DbType.Int32, o)
        'AnalysisDate
        If (psd_ssinsurancedata.AnalysisDate.HasValue AndAlso psd_ssinsurancedata.AnalysisDate.Value <> DateTime.MinValue) Then
            o = psd_ssinsurancedata.AnalysisDate
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AnalysisDate"), DbType.DateTime, o)
        'DataValue
        If (Not psd_ssinsurancedata.DataValue Is Nothing) Then
            o = psd_ssinsurancedata.DataValue
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DataValue"), DbType.String, o)

        Try
            If (transaction Is Nothing) Then
                SSInsuranceDataId = db.ExecuteScalar(cmd)
            Else
                SSInsuranceDataId = db.ExecuteScalar(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally

            If (transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If

        End Try
    End Sub

#End Region


#Region "Update records"

    ''' <summary>
    ''' This method updates a record in the psd_SSInsuranceData table. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be updated.</param>
    Public Shared Function Update(ByVal psd_ssinsurancedata As psd_SSInsuranceData) As Integer
        Return Update(psd_ssinsurancedata, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the psd_SSInsuranceData table. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be updated.</param>
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    Public Shared Function Update(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal transaction As DbTransaction) As Integer
        Return Update(psd_ssinsurancedata, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the psd_SSInsuranceData table. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be updated.</param>
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    Public Shared Function Update(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(psd_ssinsurancedata, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the psd_SSInsuranceData table. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be updated.</param>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records that are to be updated in the database.</param>
    Public Shared Function Update(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal criteria As String) As Integer
        Return Update(psd_ssinsurancedata, criteria, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' This method updates a record in the psd_SSInsuranceData table. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be updated.</param>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records that are to be updated in the database.</param>
    Public Shared Function Update(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(psd_ssinsurancedata, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the psd_SSInsuranceData table. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be updated.</param>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records that are to be updated in the database.</param>
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    Public Shared Function Update(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(psd_ssinsurancedata, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the psd_SSInsuranceData table. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be updated.</param>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records that are to be updated in the database.</param>
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    Public Shared Function Update(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder
        'BankId
        If (psd_ssinsurancedata.BankId.HasValue) Then
            If (Not (String.IsNullOrEmpty(sqlCommand.ToString()))) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("BankId = {0}", db.BuildParameterName("BankId"))
        End If

        'SSInsuranceConfigId
        If (psd_ssinsurancedata.SSInsuranceConfigId.HasValue) Then
            If (Not (String.IsNullOrEmpty(sqlCommand.ToString()))) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("SSInsuranceConfigId = {0}", db.BuildParameterName("SSInsuranceConfigId"))
        End If

        'AnalysisDate
        If (psd_ssinsurancedata.AnalysisDate.HasValue) Then
            If (Not (String.IsNullOrEmpty(sqlCommand.ToString()))) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("AnalysisDate = {0}", db.BuildParameterName("AnalysisDate"))
        End If

        'DataValue
        If (Not psd_ssinsurancedata.DataValue Is Nothing) Then
            If (Not (String.IsNullOrEmpty(sqlCommand.ToString()))) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("DataValue = {0}", db.BuildParameterName("DataValue"))
        End If


        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat("  where  SSInsuranceDataId = {0}", db.BuildParameterName("SSInsuranceDataId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update psd_SSInsuranceData set ")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        'BankId
        If (psd_ssinsurancedata.BankId.HasValue) Then
            If (psd_ssinsurancedata.BankId.Value = Int32.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, psd_ssinsurancedata.BankId)
            End If
        End If

        'SSInsuranceConfigId
        If (psd_ssinsurancedata.SSInsuranceConfigId.HasValue) Then
            If (psd_ssinsurancedata.SSInsuranceConfigId.Value = Int32.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("SSInsuranceConfigId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("SSInsuranceConfigId"), DbType.Int32, psd_ssinsurancedata.SSInsuranceConfigId)
            End If
        End If

        'AnalysisDate
        If (psd_ssinsurancedata.AnalysisDate.HasValue) Then
            If (psd_ssinsurancedata.AnalysisDate.Value = DateTime.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("AnalysisDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AnalysisDate"), DbType.DateTime, psd_ssinsurancedata.AnalysisDate)
            End If
        End If

        'DataValue
        If (Not psd_ssinsurancedata.DataValue Is Nothing) Then
            db.AddInParameter(cmd, db.BuildParameterName("DataValue"), DbType.String, psd_ssinsurancedata.DataValue)
        End If


        'SSInsuranceDataId
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(cmd, db.BuildParameterName("SSInsuranceDataId"), DbType.Int32, psd_ssinsurancedata.SSInsuranceDataId)
        End If

        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally

            If (transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If

        End Try
    End Function

#End Region

#Region "Delete Methods..."

    ''' <summary>
    ''' This method delete a record in the psd_SSInsuranceData Table in the database. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be deleted from the database.</param> 
    Public Shared Function Delete(ByVal psd_ssinsurancedata As psd_SSInsuranceData) As Integer
        Return Delete(psd_ssinsurancedata, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method delete a record in the psd_SSInsuranceData Table in the database. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be deleted from the database.</param> 
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    Public Shared Function Delete(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal transaction As DbTransaction) As Integer
        Return Delete(psd_ssinsurancedata, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method delete a record in the psd_SSInsuranceData Table in the database. 
    ''' </summary>
    ''' <param name="psd_ssinsurancedata">An instance of psd_SSInsuranceData class that needs to be deleted from the database.</param> 
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    Public Shared Function Delete(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(psd_ssinsurancedata, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method delete a record in the psd_SSInsuranceData Table in the database. 
    ''' </summary>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records that are to be deleted from the database.</param> 
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method delete a record in the psd_SSInsuranceData Table in the database. 
    ''' </summary>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records that are to be deleted from the database.</param> 
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method delete a record in the psd_SSInsuranceData Table in the database. 
    ''' </summary>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records that are to be deleted from the database.</param> 
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method delete a record in the psd_SSInsuranceData Table in the database. 
    ''' </summary>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records that are to be deleted from the database.</param> 
    ''' <param name="transaction">An instance of DBTransaction (SQLTransaction, OracleTransaction, etc.) under which the SELECT query would be executed.</param>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    Public Shared Function Delete(ByVal psd_ssinsurancedata As psd_SSInsuranceData, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As StringBuilder = New StringBuilder
        sqlCommand.AppendFormat("delete from psd_SSInsuranceData")

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat(" where SSInsuranceDataId =  {0}", db.BuildParameterName("SSInsuranceDataId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        Dim cmd As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(cmd, db.BuildParameterName("SSInsuranceDataId"), DbType.Int32, psd_ssinsurancedata.SSInsuranceDataId)
        End If

        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Retrieve psd_SSInsuranceData entity records..."
    ''' <summary>
    ''' Retrieves couse records from the psd_SSInsuranceData table
    ''' </summary>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records to be retrieved from the database.</param> 
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of psd_SSInsuranceData)
        Dim query As String = "select * from psd_SSInsuranceData"
        If (Not String.IsNullOrEmpty(criteria)) Then

            query = query & " where " & criteria

        End If
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, query), IDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (Not dataReader Is Nothing AndAlso Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves psd_SSInsuranceData (s) from with respect to condition
    ''' </summary>
    Public Shared Function Retrieve() As List(Of psd_SSInsuranceData)
        Return Retrieve(String.Empty, String.Empty)
    End Function
    ''' <summary>
    ''' Retrieves psd_SSInsuranceData (s) from with respect to condition
    ''' </summary>
    ''' <param name="criteria">An SQL WHERE clause platform specific (without the WHERE keyword) that identifies one or more records to be retrieved from the database.</param> 
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of psd_SSInsuranceData)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves psd_SSInsuranceData records from the database with the supplied key values.
    ''' </summary>
    ''' <param name="connectionStringName">The connection string that identifies a specific connection string that needs to be used when executing this query against the database.</param>
    Public Shared Function RetrieveByKey(ByVal ssinsurancedataid As Int32, ByVal connectionStringName As String) As psd_SSInsuranceData
        Dim psd_ssinsurancedataList As List(Of psd_SSInsuranceData) = Retrieve(String.Format("SSInsuranceDataId = {0}", ssinsurancedataid), connectionStringName)
        If (psd_ssinsurancedataList.Count = 0) Then
            Return Nothing
        End If
        Return psd_ssinsurancedataList(0)
    End Function

    ''' <summary>
    ''' Retrieves psd_SSInsuranceData records from the database with the supplied key values.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal ssinsurancedataid As Int32) As psd_SSInsuranceData
        Return RetrieveByKey(ssinsurancedataid, String.Empty)
    End Function


    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of psd_SSInsuranceData)
        Dim psd_ssinsurancedataList As New List(Of psd_SSInsuranceData)
        Dim entity As psd_SSInsuranceData
        While dataReader.Read()
            entity = New psd_SSInsuranceData()
            If Not (IsDBNull(dataReader("SSInsuranceDataId"))) Then
                entity.SSInsuranceDataId = CType(dataReader("SSInsuranceDataId"), Integer)
            End If

            If Not (IsDBNull(dataReader("BankId"))) Then
                entity.BankId = CType(dataReader("BankId"), Integer)
            End If

            If Not (IsDBNull(dataReader("SSInsuranceConfigId"))) Then
                entity.SSInsuranceConfigId = CType(dataReader("SSInsuranceConfigId"), Integer)
            End If

            If Not (IsDBNull(dataReader("AnalysisDate"))) Then
                entity.AnalysisDate = CType(dataReader("AnalysisDate"), DateTime)
            End If

            If Not (IsDBNull(dataReader("DataValue"))) Then
                entity.DataValue = CType(dataReader("DataValue"), String)
            End If


            psd_ssinsurancedataList.Add(entity)
        End While
        Return psd_ssinsurancedataList
    End Function

    ''' <summary>
    ''' This method will convert a Datatable of records into list of required psd_SSInsuranceData objects.
    ''' </summary>
    ''' <param name="dt">An instance of DataTable containing 1 or more records whose schema is the same as the psd_SSInsuranceData Table.</param>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of psd_SSInsuranceData)
        If Not dt.Rows.Count = 0 Then
            Dim objectsList As New List(Of psd_SSInsuranceData)
            Dim row As DataRow
            Dim obj As New psd_SSInsuranceData()
            Dim properties() As PropertyInfo = obj.GetType().GetProperties()
            Dim index As Int32 = 0
            While index < dt.Rows.Count()
                row = dt.Rows(index)
                obj = New psd_SSInsuranceData()

                For Each [property] As PropertyInfo In properties
                    If (row([property].Name) Is System.DBNull.Value) Then
                        [property].SetValue(obj, Nothing, Nothing)
                    Else
                        [property].SetValue(obj, row([property].Name), Nothing)
                    End If
                Next

                objectsList.Add(obj)
                index += 1
            End While
            obj = Nothing
            properties = Nothing
            Return objectsList
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' This method will convert a List of psd_SSInsuranceData objects into a Generic List of objects.
    ''' </summary>
    ''' <param name="psd_ssinsurancedataList">An instance of a Generic List of psd_SSInsuranceData containing 1 or more records.</param>
    Public Shared Function ToDataTable(ByVal psd_ssinsurancedataList As List(Of psd_SSInsuranceData)) As DataTable
        If Not psd_ssinsurancedataList.Count = 0 Then
            Dim properties() As PropertyInfo = psd_ssinsurancedataList(0).GetType().GetProperties()
            Dim dt As New DataTable()
            Dim row As DataRow
            Dim obj As psd_SSInsuranceData
            For Each [property] As PropertyInfo In properties
                If ([property].PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            Dim index As Integer = 0
            While index < psd_ssinsurancedataList.Count
                obj = psd_ssinsurancedataList(index)
                row = dt.NewRow()
                For Each [property] As PropertyInfo In properties
                    If ([property].GetValue(obj, Nothing) Is Nothing) Then
                        row([property].Name) = System.DBNull.Value
                    Else
                        row([property].Name) = [property].GetValue(obj, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
                index += 1
            End While
            row = Nothing
            properties = Nothing
            Return dt
        Else
            Return Nothing
        End If
    End Function
#End Region


End Class
End Namespace
