#Region "Namespaces"
Imports Pelravia.Bank.Model
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports System.Text

#End Region

Namespace DataAccessLayer
''' <summary>
''' This Class performs Database Calls for Table "b_Holiday"
''' </summary>
Public Class b_HolidayDalc

#Region "Insert Method"

    ''' <summary>
    ''' This method uses Database object and performs Insert against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be inserted</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal b_holiday As b_Holiday)
        Insert(b_holiday, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' This method uses Database object and performs Insert against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be inserted</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal b_holiday As b_Holiday, ByVal connectionStringName As String)
        Insert(b_holiday, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' This method uses Database object and performs Insert against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be inserted</param>
    ''' <param name="HolidayId">Return Primary Key After Insert query is fired</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal b_holiday As b_Holiday, ByRef HolidayId As Integer)
        Insert(b_holiday, Nothing, String.Empty, HolidayId)
    End Sub

    ''' <summary>
    ''' This method uses Database object and performs Insert against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be inserted</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <param name="HolidayId">Return Primary Key After Insert query is fired</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal b_holiday As b_Holiday, ByVal connectionStringName As String, ByRef HolidayId As Integer)
        Insert(b_holiday, Nothing, connectionStringName, HolidayId)
    End Sub

    ''' <summary>
    '''  This method uses Database object and performs Insert against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be inserted</param>
    '''<param name="HolidayId">Return Primary Key After Insert query is fired</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal b_holiday As b_Holiday, ByVal transaction As DbTransaction, ByRef HolidayId As Integer)
        Insert(b_holiday, transaction, String.Empty, HolidayId)
    End Sub

    ''' <summary>
    ''' This method uses Database object and performs Insert against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be inserted</param>
    ''' <param name="transaction">Database Transaction object</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    Public Shared Sub Insert(ByVal b_holiday As b_Holiday, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(b_holiday, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' This method uses Database object and performs Insert against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be inserted</param>
    ''' <param name="transaction">Database Transaction object</param>
    Public Shared Sub Insert(ByVal b_holiday As b_Holiday, ByVal transaction As DbTransaction)
        Insert(b_holiday, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' This method uses Database object and performs Insert against b_Holiday table
    ''' </summary>
    ''' <param name="transaction">Database Transaction object</param>
    ''' <param name="b_holiday">b_Holiday object that needs to be inserted</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <param name="HolidayId">Return Primary Key After Insert query is fired</param>
    Public Shared Sub Insert(ByVal b_holiday As b_Holiday, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef HolidayId As Integer)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into b_Holiday(")

        sqlCommand.Append("[HolidayDate], [Name], [Type], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [OrgElementId]")

        sqlCommand.Append(") values( ")

        sqlCommand.AppendFormat("{0}", db.BuildParameterName("HolidayDate"))

        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))

        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Type"))

        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))

        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))

        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))

        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))

        sqlCommand.Append(")")
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        Dim dbParamValue As Object
        If b_holiday.HolidayDate.HasValue Then
            dbParamValue = b_holiday.HolidayDate
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("HolidayDate"), DbType.DateTime, dbParamValue)

        If Not b_holiday.Name Is Nothing Then
            dbParamValue = b_holiday.Name
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, dbParamValue)

        If b_holiday.Type.HasValue Then
            dbParamValue = b_holiday.Type
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Int32, dbParamValue)

        If b_holiday.CreatedBy.HasValue Then
            dbParamValue = b_holiday.CreatedBy
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbParamValue)

        If b_holiday.CreatedOn.HasValue Then
            dbParamValue = b_holiday.CreatedOn
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbParamValue)

        If b_holiday.LastModifiedBy.HasValue Then
            dbParamValue = b_holiday.LastModifiedBy
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParamValue)

        If b_holiday.LastModifiedOn.HasValue Then
            dbParamValue = b_holiday.LastModifiedOn
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParamValue)

        If b_holiday.OrgElementId.HasValue Then
            dbParamValue = b_holiday.OrgElementId
        Else
            dbParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, dbParamValue)
        Try
            If transaction Is Nothing Then
                HolidayId = CInt(db.ExecuteScalar(dbCommand))
            Else
                HolidayId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso _
               dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' This method uses Database object and performs Update against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be updated</param>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal b_holiday As b_Holiday) As Integer
        Return Update(b_holiday, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Update against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be updated</param>
    '''<param name="transaction">Database Transaction object</param>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal b_holiday As b_Holiday, ByVal transaction As DbTransaction) As Integer
        Return Update(b_holiday, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Update against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be updated</param>
    ''' <param name="transaction">Database Transaction object</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal b_holiday As b_Holiday, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_holiday, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Update against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be updated</param>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal b_holiday As b_Holiday, ByVal criteria As String) As Integer
        Return Update(b_holiday, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Update against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be updated</param>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal b_holiday As b_Holiday, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_holiday, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Update against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be updated</param>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <param name="transaction">Database Transaction object</param>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal b_holiday As b_Holiday, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_holiday, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Update against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be updated</param>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <param name="transaction">Database Transaction object</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal b_holiday As b_Holiday, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        If b_holiday.HolidayDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("HolidayDate = {0}", db.BuildParameterName("HolidayDate"))
        End If

        If Not b_holiday.Name Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If

        If b_holiday.Type.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
        End If

        If b_holiday.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If b_holiday.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If b_holiday.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If b_holiday.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If b_holiday.OrgElementId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If


        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  HolidayId = {0}", db.BuildParameterName("HolidayId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update b_Holiday set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If b_holiday.HolidayDate.HasValue Then
            If b_holiday.HolidayDate.Value = Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("HolidayDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("HolidayDate"), DbType.DateTime, b_holiday.HolidayDate)
            End If
        End If

        If Not b_holiday.Name Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, b_holiday.Name)
        End If

        If b_holiday.Type.HasValue Then
            If b_holiday.Type.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Int32, b_holiday.Type)
            End If
        End If

        If b_holiday.CreatedBy.HasValue Then
            If b_holiday.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_holiday.CreatedBy)
            End If
        End If

        If b_holiday.CreatedOn.HasValue Then
            If b_holiday.CreatedOn.Value = Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_holiday.CreatedOn)
            End If
        End If

        If b_holiday.LastModifiedBy.HasValue Then
            If b_holiday.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_holiday.LastModifiedBy)
            End If
        End If

        If b_holiday.LastModifiedOn.HasValue Then
            If b_holiday.LastModifiedOn.Value = Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_holiday.LastModifiedOn)
            End If
        End If

        If b_holiday.OrgElementId.HasValue Then
            If b_holiday.OrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, b_holiday.OrgElementId)
            End If
        End If


        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("HolidayId"), DbType.Int32, b_holiday.HolidayId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso _
               dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' This method uses Database object and performs Delete against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be deleted</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal b_holiday As b_Holiday) As Integer

        Return Delete(b_holiday, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Delete against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be deleted</param>
    '''<param name="transaction">Database Transaction object</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal b_holiday As b_Holiday, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_holiday, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Delete against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be deleted</param>
    ''' <param name="transaction">Database Transaction object</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal b_holiday As b_Holiday, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_holiday, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Delete against b_Holiday table
    ''' </summary>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Delete against b_Holiday table
    ''' </summary>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Delete against b_Holiday table
    ''' </summary>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <param name="transaction">Database Transaction object</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs Delete against b_Holiday table
    ''' </summary>
    ''' <param name="b_holiday">b_Holiday object that needs to be deleted</param>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <param name="transaction">Database Transaction object</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal b_holiday As b_Holiday, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from b_Holiday")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where HolidayId =  {0}", db.BuildParameterName("HolidayId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("HolidayId"), DbType.Int32, b_holiday.HolidayId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso _
            dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' This method uses Database object and performs select query against b_Holiday table
    ''' </summary>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <remarks></remarks>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Holiday)
        Dim db As Database
        Dim dataReader As DbDataReader
        Dim sqlCommand As String = "select * from b_Holiday"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand + " where " + criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        dataReader = Nothing

        Try
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex

        Finally
            If dataReader Is Nothing = False AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method uses Database object and performs select query against b_Holiday table
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function Retrieve() As List(Of b_Holiday)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs select query against b_Holiday table
    ''' </summary>
    '''<param name="criteria">Dynamic where clause</param>
    ''' <remarks></remarks>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_Holiday)
        Return Retrieve(criteria, String.Empty)
    End Function

#End Region

#Region "Retrieve By Key Methods "

    ''' <summary>
    ''' This method uses Database object and performs select query against b_Holiday table
    ''' </summary>
    ''' <param name="holidayid">Primary Key</param>
    ''' <param name="connectionStringName">The name of connection string key in config file</param>
    ''' <remarks></remarks>
    Public Shared Function RetrieveByKey(ByVal holidayid As Integer, ByVal connectionStringName As String) As b_Holiday

        Dim lst As List(Of b_Holiday) = Retrieve(String.Format("HolidayId = {0}", holidayid), connectionStringName)

        If lst.Count = 0 Then
            Return Nothing
        End If
        Return lst(0)
    End Function

    ''' <summary>
    ''' This method uses Database object and performs select query against b_Holiday table
    ''' </summary>
    ''' <param name="holidayid">Primary Key</param>
    ''' <remarks></remarks>
    Public Shared Function RetrieveByKey(ByVal holidayid As Integer) As b_Holiday
        Return RetrieveByKey(holidayid, String.Empty)
    End Function

#End Region

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_Holiday)
        Dim list As New List(Of b_Holiday)
        Dim b_holiday As b_Holiday
        While (dataReader.Read())
            b_holiday = New b_Holiday()

            If Not IsDBNull(dataReader("HolidayId")) Then
                b_holiday.HolidayId = CType(dataReader("HolidayId"), Integer)
            End If
            If Not IsDBNull(dataReader("HolidayDate")) Then
                b_holiday.HolidayDate = CType(dataReader("HolidayDate"), DateTime)
            End If
            If Not IsDBNull(dataReader("Name")) Then
                b_holiday.Name = CType(dataReader("Name"), String)
            End If
            If Not IsDBNull(dataReader("Type")) Then
                b_holiday.Type = CType(dataReader("Type"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_holiday.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_holiday.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_holiday.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_holiday.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("OrgElementId")) Then
                b_holiday.OrgElementId = CType(dataReader("OrgElementId"), Integer)
            End If

            list.Add(b_holiday)
        End While

        Return list
    End Function

    ''' <summary>
    ''' This Method Parse DataTable into List of Entity Objects
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <returns>List(Of b_Holiday)</returns>
    ''' <remarks></remarks>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Holiday)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim list As New List(Of b_Holiday)
        Dim entity As New b_Holiday
        Dim props() As System.Reflection.PropertyInfo = entity.[GetType]().GetProperties()
        For count As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(count)
            entity = New b_Holiday()

            Dim p As System.Reflection.PropertyInfo
            For Each p In props
                If (dr(p.Name) Is DBNull.Value) Then
                    p.SetValue(entity, Nothing, Nothing)
                Else
                    p.SetValue(entity, dr(p.Name), Nothing)
                End If
            Next

            list.Add(entity)
        Next
        entity = Nothing
        props = Nothing
        Return list
    End Function


    ''' <summary>
    ''' This Method Parses List Of Entity Objects Into DataTable
    ''' </summary>
    ''' <param name="b_holidayList"></param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Public Shared Function ToDataTable(ByVal b_holidayList As List(Of b_Holiday)) As DataTable
        If (b_holidayList.Count = 0) Then
            Return Nothing
        End If

        Dim props() As System.Reflection.PropertyInfo = b_holidayList(0).[GetType]().GetProperties()
        Dim dt As New DataTable
        For count As Integer = 0 To props.Length - 1
            Dim prop As System.Reflection.PropertyInfo = props(count)
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next
        Dim entity As b_Holiday
        Dim dr As DataRow
        For count As Integer = 0 To b_holidayList.Count - 1
            entity = b_holidayList(count)
            dr = dt.NewRow()

            For Each prop As System.Reflection.PropertyInfo In props
                If (prop.GetValue(entity, Nothing) Is Nothing) Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(entity, Nothing)
                End If
            Next

            dt.Rows.Add(dr)
        Next
        dr = Nothing
        props = Nothing
        Return dt
    End Function

End Class

End Namespace
