#Region "NameSpace"

Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
#Region "c_NPAMethodMaster"

Public Class c_NPAMethodMasterDalc

#Region "Insert"

    ''' <summary>
    ''' Overloaded method - Insert
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents Model c_NPAMethodMaster object</param>
    Public Shared Sub Insert(ByVal c_npamethodmaster As c_NPAMethodMaster)
        Insert(c_npamethodmaster, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Overloaded method - Insert
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents c_NPAMethodMaster object related to Model</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    Public Shared Sub Insert(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal connectionStringName As String)
        Insert(c_npamethodmaster, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Overloaded method - Insert()
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents Model c_NPAMethodMaster object</param>
    ''' <param name="NPAMethodMasterId">Represents out parameter reference to AutoIncrement ID field.</param>
    Public Shared Sub Insert(ByVal c_npamethodmaster As c_NPAMethodMaster, ByRef NPAMethodMasterId As Int32)
        Insert(c_npamethodmaster, Nothing, String.Empty, NPAMethodMasterId)
    End Sub

    ''' <summary>
    ''' Overloaded method - Insert()
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents Model c_NPAMethodMaster object</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    ''' <param name="NPAMethodMasterId">Represents out parameter reference to AutoIncrement ID field.</param>
    Public Shared Sub Insert(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal connectionStringName As String, ByRef NPAMethodMasterId As Int32)
        Insert(c_npamethodmaster, Nothing, connectionStringName, NPAMethodMasterId)
    End Sub

    ''' <summary>
    ''' Overloaded method - Insert()
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents Model c_NPAMethodMaster object</param>
    ''' <param name="transaction">Represents DBTransaction object to Execute transactional query.</param>
    ''' <param name="NPAMethodMasterId">Represents out parameter reference to AutoIncrement ID field.</param>
    Public Shared Sub Insert(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal transaction As DbTransaction, ByRef NPAMethodMasterId As Int32)
        Insert(c_npamethodmaster, transaction, String.Empty, NPAMethodMasterId)
    End Sub

    ''' <summary>
    ''' Overloaded method - Insert()
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model object.</param>
    ''' <param name="transaction">Represents DBTransaction object to execute transactional Query.</param>
    ''' <param name="connectionStringName">Represents Connection String.</param>
    Public Shared Sub Insert(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(c_npamethodmaster, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Overloaded method - Insert
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model object.</param>
    ''' <param name="transaction">Represents DBTransaction object to execute transactional Query.</param>
    Public Shared Sub Insert(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal transaction As DbTransaction)

        Insert(c_npamethodmaster, transaction, String.Empty, Nothing)

    End Sub

    ''' <summary>
    ''' Overloaded method - Insert()
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model object.</param>
    ''' <param name="transaction">Represents DBTransaction Object to execute transactional query</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    ''' <param name="NPAMethodMasterId">Represents ref Parameter referring to AutoIncrement Field.</param>
    Public Shared Sub Insert(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef NPAMethodMasterId As Int32)

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        Dim sql As New Text.StringBuilder

        sql.Append("insert into c_NPAMethodMaster(")

        sql.Append("[Method], [Description], [ProcedureName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        sql.AppendFormat("{0}", db.BuildParameterName("Method"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Description"))
        sql.AppendFormat(", {0}", db.BuildParameterName("ProcedureName"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        sql.Append(" select scope_identity()")

        command = db.GetSqlStringCommand(sql.ToString())

        Dim parameterValue As Object

        If Not c_npamethodmaster.Method Is Nothing Then
            parameterValue = c_npamethodmaster.Method
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Method"), DbType.String, parameterValue)

        If Not c_npamethodmaster.Description Is Nothing Then
            parameterValue = c_npamethodmaster.Description
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Description"), DbType.String, parameterValue)

        If Not c_npamethodmaster.ProcedureName Is Nothing Then
            parameterValue = c_npamethodmaster.ProcedureName
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ProcedureName"), DbType.String, parameterValue)

        If Not c_npamethodmaster.CreatedBy Is Nothing Then
            parameterValue = c_npamethodmaster.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

        If Not c_npamethodmaster.CreatedOn Is Nothing AndAlso c_npamethodmaster.CreatedOn.Value <> DateTime.MinValue Then
            parameterValue = c_npamethodmaster.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

        If Not c_npamethodmaster.LastModifiedBy Is Nothing Then
            parameterValue = c_npamethodmaster.LastModifiedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

        If Not c_npamethodmaster.LastModifiedOn Is Nothing AndAlso c_npamethodmaster.LastModifiedOn.Value <> DateTime.MinValue Then
            parameterValue = c_npamethodmaster.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

        Try

            If transaction Is Nothing Then
                NPAMethodMasterId = CInt(db.ExecuteScalar(command))
            Else
                NPAMethodMasterId = CInt(db.ExecuteScalar(command, transaction))
            End If

        Catch ex As Exception

            Throw ex

        Finally

            'Close DbConnection of Database in case of DirectInsert.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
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
    ''' Overloaded method - Update
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model c_NPAMethodMaster object</param>
    Public Shared Function Update(ByVal c_npamethodmaster As c_NPAMethodMaster) As Integer
        Return Update(c_npamethodmaster, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Overloaded method - Update
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model c_NPAMethodMaster object</param>
    ''' <param name="transaction">Represents DBTransaction Object</param>
    Public Shared Function Update(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal transaction As DbTransaction) As Integer
        Return Update(c_npamethodmaster, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Overloaded method - Update
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model c_NPAMethodMaster object</param>
    ''' <param name="transaction">Represents DBTransaction object to execute transactional query.</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    Public Shared Function Update(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(c_npamethodmaster, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Overloaded method - Update.
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model c_NPAMethodMaster object</param>
    ''' <param name="criteria">Represents Update criteria</param>
    Public Shared Function Update(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal criteria As String) As Integer
        Return Update(c_npamethodmaster, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Overloaded method - Update
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model c_NPAMethodMaster object</param>
    ''' <param name="criteria">Represents Update criteria</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    Public Shared Function Update(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(c_npamethodmaster, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Overloaded method - Update
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model c_NPAMethodMaster object</param>
    ''' <param name="criteria">Represents Update criteria</param>
    ''' <param name="transaction">Represents DBTransaction Object</param>
    Public Shared Function Update(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(c_npamethodmaster, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Overloaded method - Update
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model c_NPAMethodMaster object</param>
    ''' <param name="criteria">Represents Update criteria</param>
    ''' <param name="transaction">Represents DBTransaction object to execute transactional query.</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    Public Shared Function Update(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        Dim sql As New Text.StringBuilder

        If Not c_npamethodmaster.Method Is Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Method = {0}", db.BuildParameterName("Method"))

        End If

        If Not c_npamethodmaster.Description Is Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Description = {0}", db.BuildParameterName("Description"))

        End If

        If Not c_npamethodmaster.ProcedureName Is Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ProcedureName = {0}", db.BuildParameterName("ProcedureName"))

        End If

        If Not c_npamethodmaster.CreatedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        If Not c_npamethodmaster.CreatedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If Not c_npamethodmaster.LastModifiedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If Not c_npamethodmaster.LastModifiedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        If sql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  NPAMethodMasterId = {0}", db.BuildParameterName("NPAMethodMasterId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        sql.Insert(0, "update c_NPAMethodMaster set ")

        command = db.GetSqlStringCommand(sql.ToString())

        If Not c_npamethodmaster.Method Is Nothing Then
            db.AddInParameter(command, db.BuildParameterName("Method"), DbType.String, c_npamethodmaster.Method)
        End If

        If Not c_npamethodmaster.Description Is Nothing Then
            db.AddInParameter(command, db.BuildParameterName("Description"), DbType.String, c_npamethodmaster.Description)
        End If

        If Not c_npamethodmaster.ProcedureName Is Nothing Then
            db.AddInParameter(command, db.BuildParameterName("ProcedureName"), DbType.String, c_npamethodmaster.ProcedureName)
        End If

        If Not c_npamethodmaster.CreatedBy Is Nothing Then
            If c_npamethodmaster.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, c_npamethodmaster.CreatedBy)
            End If

        End If

        If Not c_npamethodmaster.CreatedOn Is Nothing Then
            If c_npamethodmaster.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_npamethodmaster.CreatedOn)
            End If

        End If

        If Not c_npamethodmaster.LastModifiedBy Is Nothing Then
            If c_npamethodmaster.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_npamethodmaster.LastModifiedBy)
            End If

        End If

        If Not c_npamethodmaster.LastModifiedOn Is Nothing Then
            If c_npamethodmaster.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_npamethodmaster.LastModifiedOn)
            End If

        End If

        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(command, db.BuildParameterName("NPAMethodMasterId"), DbType.Int32, c_npamethodmaster.NPAMethodMasterId)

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

            'Close DbConnection of Database in case of DirectUpdate.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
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
    ''' Overloaded method -Delete()
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model c_NPAMethodMaster object</param>
    Public Shared Function Delete(ByVal c_npamethodmaster As c_NPAMethodMaster) As Integer
        Return Delete(c_npamethodmaster, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Overloaded method -Delete()
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents a Model c_NPAMethodMaster object</param>
    ''' <param name="transaction">Represents DBTransaction Object</param>
    Public Shared Function Delete(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal transaction As DbTransaction) As Integer
        Return Delete(c_npamethodmaster, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Overloaded method -Delete()
    ''' </summary>
    ''' <param name="c_npamethodmaster">c_NPAMethodMaster object representing Model.</param>
    ''' <param name="transaction">DBTransaction object representing transaction to be executed.</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    Public Shared Function Delete(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(c_npamethodmaster, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Overloaded method -Delete(criteria)
    ''' </summary>
    ''' <param name="criteria">Represents Delete criteria</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Overloaded method -Delete(criteria)
    ''' </summary>
    ''' <param name="criteria">Represents Delete criteria</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Overloaded method -Delete(criteria)
    ''' </summary>
    ''' <param name="criteria">Represents Delete criteria</param>
    ''' <param name="transaction">Represents DBTransaction Object</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Overloaded method - Delete(c_NPAMethodMaster, criteria, transaction, connectionStringName)
    ''' </summary>
    ''' <param name="c_npamethodmaster">Represents Model object.</param>
    ''' <param name="criteria">Represents conditions</param>
    ''' <param name="transaction">Represents DBTransaction object</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    Public Shared Function Delete(ByVal c_npamethodmaster As c_NPAMethodMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        Dim sql As New Text.StringBuilder

        sql.AppendFormat("delete from c_NPAMethodMaster")
        If String.IsNullOrEmpty(criteria) Then

            sql.AppendFormat(" where NPAMethodMasterId =  {0}", db.BuildParameterName("NPAMethodMasterId"))

        Else

            sql.AppendFormat(" where {0}", criteria)

        End If

        command = db.GetSqlStringCommand(sql.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("NPAMethodMasterId"), DbType.Int32, c_npamethodmaster.NPAMethodMasterId)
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

            'Close DbConnection of Database in case of Direct Delete.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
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
    ''' Overloaded method - Retrieve(criteria, connectionStringName)
    ''' </summary>
    ''' <param name="criteria">Represents condition</param>
    ''' <param name="connectionStringName">Represents Connection String</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_NPAMethodMaster)

        Dim db As Database
        Dim dataReader As DbDataReader
        Dim sql As String

        sql = "select * from c_NPAMethodMaster"

        If (Not String.IsNullOrEmpty(criteria)) Then
            sql += " where " & criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        dataReader = Nothing
        Try
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If

            End If
        End Try

    End Function

    ''' <summary>
    ''' Overloaded method - Retrieve()
    ''' </summary>
    Public Shared Function Retrieve() As List(Of c_NPAMethodMaster)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Overloaded method - Retrieve(criteria)
    ''' </summary>
    ''' <param name="criteria">Represents Condition</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_NPAMethodMaster)
        Return Retrieve(criteria, String.Empty)
    End Function


    Public Shared Function RetrieveByKey(ByVal npamethodmasterid As Integer, ByVal connectionStringName As String) As c_NPAMethodMaster
        Dim c_npamethodmasterList As List(Of c_NPAMethodMaster)
        c_npamethodmasterList = Retrieve(String.Format("NPAMethodMasterId = {0}", npamethodmasterid), connectionStringName)
        If c_npamethodmasterList.Count = 0 Then
            Return Nothing
        Else
            Return c_npamethodmasterList(0)
        End If
    End Function


    Public Shared Function RetrieveByKey(ByVal npamethodmasterid As Integer) As c_NPAMethodMaster
        Dim c_npamethodmasterList As c_NPAMethodMaster
        c_npamethodmasterList = RetrieveByKey(npamethodmasterid, String.Empty)
        Return c_npamethodmasterList
    End Function

    ''' <summary>
    ''' Represent List Collection of c_NPAMethodMaster
    ''' </summary>
    ''' <param name="dataReader">Represents DbDataReader object to build Model Collection</param>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_NPAMethodMaster)

        Dim c_npamethodmasterList As New List(Of c_NPAMethodMaster)
        Dim npaMethodMaster As c_NPAMethodMaster
        While dataReader.Read

            npaMethodMaster = New c_NPAMethodMaster

            If Not IsDBNull(dataReader("NPAMethodMasterId")) Then
                npaMethodMaster.NPAMethodMasterId = CInt(dataReader("NPAMethodMasterId"))
            End If

            If Not IsDBNull(dataReader("Method")) Then
                npaMethodMaster.Method = CStr(dataReader("Method"))
            End If

            If Not IsDBNull(dataReader("Description")) Then
                npaMethodMaster.Description = CStr(dataReader("Description"))
            End If
            If Not IsDBNull(dataReader("ProcedureName")) Then
                npaMethodMaster.ProcedureName = CStr(dataReader("ProcedureName"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                npaMethodMaster.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                npaMethodMaster.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                npaMethodMaster.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                npaMethodMaster.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            c_npamethodmasterList.Add(npaMethodMaster)
        End While
        Return c_npamethodmasterList
    End Function

    ''' <summary>
    ''' this method is used to convert a datatable to c_npamethodmaster objects.
    ''' </summary>    
    ''' <param name="dt">receives the data stored in datatable passed as an argument </param>
    ''' <returns>
    ''' contains record of c_npamethodmaster objects which contains the data 
    ''' stored in datatable passed as an argument
    ''' </returns>
    ''' <remarks></remarks>
    Public Shared Function ToListOfObjects(ByVal dt As Data.DataTable) As List(Of c_NPAMethodMaster)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim c_NPAMethodMasterList As List(Of c_NPAMethodMaster)
        c_NPAMethodMasterList = New List(Of c_NPAMethodMaster)

        Dim npaMethodMaster As New c_NPAMethodMaster()

        Dim dr As Data.DataRow

        Dim SourceProperties() As PropertyInfo = npaMethodMaster.GetType().GetProperties()

        For int_i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(int_i)
            npaMethodMaster = New c_NPAMethodMaster()
            For Each pi As PropertyInfo In SourceProperties

                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(npaMethodMaster, Nothing, Nothing)
                Else
                    pi.SetValue(npaMethodMaster, dr(pi.Name), Nothing)
                End If

            Next

            c_NPAMethodMasterList.Add(npaMethodMaster)
        Next

        npaMethodMaster = Nothing
        SourceProperties = Nothing

        Return c_NPAMethodMasterList
    End Function

    ''' <summary>
    ''' this method is used to convert a list of c_NPAMethodMaster Objects into datatable.
    ''' </summary>    
    ''' <param name="c_npamethodmasterList">receives the list of c_NPAMethodMaster Objects </param>
    ''' <returns>
    ''' contains a datatable which is containing the records in list of c_NPAMethodMaster objects
    ''' </returns>
    ''' <remarks></remarks>
    Public Shared Function ToDataTable(ByVal c_npamethodmasterList As List(Of c_NPAMethodMaster)) As Data.DataTable
        If c_npamethodmasterList.Count = 0 Then
            Return Nothing
        End If
        '' Get Property values
        Dim Props() As PropertyInfo = c_npamethodmasterList(0).GetType().GetProperties()

        '' Create Data Table
        Dim table As New Data.DataTable

        '' Create Columns in Data Table
        For int_i As Integer = 0 To Props.Length - 1
            '' Property Type
            If Props(int_i).PropertyType.IsGenericType Then
                table.Columns.Add(New Data.DataColumn(Props(int_i).Name, Type.GetType(Props(int_i).PropertyType.ToString.Substring(Props(int_i).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New Data.DataColumn(Props(int_i).Name, Props(int_i).PropertyType))
            End If

        Next

        Dim row As Data.DataRow

        '' Populate Table with List collection objects
        For int_i As Integer = 0 To c_npamethodmasterList.Count - 1

            Dim SourceObj As c_NPAMethodMaster = c_npamethodmasterList.Item(int_i)

            row = table.NewRow

            For int_j As Integer = 0 To Props.Length - 1
                If Props(int_j).GetValue(SourceObj, Nothing) Is Nothing Then
                    row(Props(int_j).Name) = DBNull.Value
                Else
                    row(Props(int_j).Name) = Props(int_j).GetValue(SourceObj, Nothing)
                End If
            Next

            table.Rows.Add(row)
        Next
        row = Nothing
        Props = Nothing
        Return table
    End Function

#End Region

End Class

#End Region

End Namespace
