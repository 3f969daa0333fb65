#Region " Namespace "
Imports System.Data
Imports System.Text
Imports Microsoft.VisualBasic
Imports System
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
''' <summary>
''' Static data access for the g_ServiceMaster table. Every public method resolves a Database from a
''' connection string name, builds parameterised SQL or appends a caller's criteria string as given,
''' and runs it either on its own or inside a caller's DbTransaction. Results are mapped to and from
''' g_ServiceMaster objects. The shorter overloads only fill defaults: an empty connection string
''' name, no transaction and no criteria.
''' </summary>
Public Class g_ServiceMasterDalc

#Region " Create (Insert) Method"


    ''' <summary>
    ''' Passing Nothing to the ByRef ServiceId makes VB pass a temporary, so the identity returned
    ''' by the database is discarded; use an overload that takes ServiceId to get it back.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal g_servicemaster As g_ServiceMaster)
        Insert(g_servicemaster, Nothing, String.Empty, Nothing)
    End Sub


    ''' <summary>
    ''' Same insert on a named connection instead of the default one; the key of the new row is not
    ''' returned.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal g_servicemaster As g_ServiceMaster, ByVal connectionStringName As String)
        Insert(g_servicemaster, Nothing, connectionStringName, Nothing)
    End Sub


    ''' <summary>
    ''' Runs on the default connection; on success the identity of the inserted row is written into
    ''' ServiceId.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal g_servicemaster As g_ServiceMaster, ByRef ServiceId As Integer)
        Insert(g_servicemaster, Nothing, String.Empty, ServiceId)
    End Sub

    ''' <summary>
    ''' Creates a new record in the g_ServiceMaster table
    ''' </summary>
    ''' <param name="g_servicemaster">A Model class g_ServiceMaster object.</param>
    Public Overloads Shared Sub Insert(ByVal g_servicemaster As g_ServiceMaster, ByVal connectionStringName As String, ByRef ServiceId As Integer)
        Insert(g_servicemaster, Nothing, connectionStringName, ServiceId)
    End Sub


    ''' <summary>
    ''' Runs inside the caller's transaction, so the connection is left open afterwards for further
    ''' work in that transaction.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal g_servicemaster As g_ServiceMaster, ByVal transaction As DbTransaction, ByRef ServiceId As Integer)
        Insert(g_servicemaster, transaction, String.Empty, ServiceId)

    End Sub


    Public Overloads Shared Sub Insert(ByVal g_servicemaster As g_ServiceMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(g_servicemaster, transaction, connectionStringName, Nothing)
    End Sub


    ''' <summary>
    ''' Inside the caller's transaction and on the default connection; the new key is discarded, as
    ''' in the first overload.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal g_servicemaster As g_ServiceMaster, ByVal transaction As DbTransaction)
        Insert(g_servicemaster, transaction, String.Empty, Nothing)
    End Sub


    ''' <summary>
    ''' Every Insert overload ends here. The overloads that do not want the key pass Nothing for
    ''' both the transaction and ServiceId.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal g_servicemaster As g_ServiceMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ServiceId As Integer)
        ' An empty or Nothing connectionStringName falls back to the name exposed by
        ' ConfigManager.ConnectionStringName; any other value must name a configured connection
        ' string.
        Dim db As Database
        '-- Bind the value supplied in the connection string name to variable - connectionstring
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        '-- Now create a object of StringBuilder and append the Insert statement.
        Dim sqlQuery As New StringBuilder
        '-- Allow only those columns which are not dafault to database otherwise 
        '-- leave it for database to insert.
        sqlQuery.Append("insert into g_ServiceMaster(")
        ' ServiceId is left out of the column list because the row's key comes from the database;
        ' these seven columns must stay in the same order as the parameter names appended below.
        sqlQuery.Append("[NAME], [Code], [Amount], [AssetHeadId], [AssetAmount], [IncomeHeadId], [IncomeAmount]")
        sqlQuery.Append(") values( ")

        ' For a SQL Server database the finished text reads like "insert into
        ' g_ServiceMaster([NAME], ..., [IncomeAmount]) values( @NAME,@Code,...,@IncomeAmount)
        ' select scope_identity()", with both statements sent in one batch.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("NAME"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Code"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Amount"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AssetHeadId"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AssetAmount"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IncomeHeadId"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IncomeAmount"))
        sqlQuery.Append(")")

        '-- As it is a Insert query , we will return the newly created an Id.
        sqlQuery.Append(" select scope_identity()")

        ' One parameter per placeholder is added next. A Nothing string or an empty Nullable
        ' becomes DBNull.Value, so the column is stored as NULL rather than skipped. Unlike
        ' Update, Insert gives Decimal.MinValue or Integer.MinValue no special meaning, and such
        ' values are written as they are.
        cmd = db.GetSqlStringCommand(sqlQuery.ToString())
        Dim parNAME As Object
        ' An empty string is not Nothing, so it is stored as an empty string, not as NULL.
        If Not g_servicemaster.NAME Is Nothing Then
            parNAME = g_servicemaster.NAME
        Else
            parNAME = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("NAME"), DbType.String, parNAME)

        Dim parCode As Object
        If Not g_servicemaster.Code Is Nothing Then
            parCode = g_servicemaster.Code
        Else
            parCode = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, parCode)

        Dim parAmount As Object
        If g_servicemaster.Amount.HasValue Then
            ' A Nullable that has a value boxes to its underlying Decimal, so the provider
            ' receives a plain number.
            parAmount = g_servicemaster.Amount
        Else
            parAmount = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, parAmount)

        Dim parAssetHeadId As Object
        If g_servicemaster.AssetHeadId.HasValue Then
            parAssetHeadId = g_servicemaster.AssetHeadId
        Else
            parAssetHeadId = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("AssetHeadId"), DbType.Int32, parAssetHeadId)

        Dim parAssetAmount As Object
        If g_servicemaster.AssetAmount.HasValue Then
            parAssetAmount = g_servicemaster.AssetAmount
        Else
            parAssetAmount = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("AssetAmount"), DbType.Decimal, parAssetAmount)

        Dim parIncomeHeadId As Object
        If g_servicemaster.IncomeHeadId.HasValue Then
            parIncomeHeadId = g_servicemaster.IncomeHeadId
        Else
            parIncomeHeadId = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("IncomeHeadId"), DbType.Int32, parIncomeHeadId)

        Dim parIncomeAmount As Object
        If g_servicemaster.IncomeAmount.HasValue Then
            parIncomeAmount = g_servicemaster.IncomeAmount
        Else
            parIncomeAmount = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("IncomeAmount"), DbType.Decimal, parIncomeAmount)


        '-- Depending on whether the transaction object is supplied, execute the query.
        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns the first column of the first row the batch produces, here
                ' the scope_identity value, which CInt narrows to Integer; for example 42D becomes
                ' 42.
                ServiceId = CInt(db.ExecuteScalar(cmd))
            Else
                ServiceId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection tied to the caller's transaction is never closed here because the
            ' transaction still needs it; only a standalone command's connection is closed, and
            ' only if it is still open.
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

#Region " Update Method "


    ''' <summary>
    ''' Updates a record in the g_ServiceMaster table
    ''' </summary>
    ''' <param name="g_servicemaster">A Model class g_ServiceMaster object.</param>
    Public Overloads Shared Function Update(ByVal g_servicemaster As g_ServiceMaster) As Integer
        ' With criteria Nothing, the full overload matches the row by the model's ServiceId.
        Return (Update(g_servicemaster, Nothing, Nothing, String.Empty))
    End Function


    ''' <summary>
    ''' Key-based update inside the caller's transaction; the connection stays open for it.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal g_servicemaster As g_ServiceMaster, ByVal transaction As DbTransaction) As Integer
        Return (Update(g_servicemaster, Nothing, transaction, String.Empty))
    End Function


    Public Overloads Shared Function Update(ByVal g_servicemaster As g_ServiceMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return (Update(g_servicemaster, Nothing, transaction, connectionStringName))
    End Function


    ''' <summary>
    ''' criteria replaces the key match: the model's ServiceId is ignored, and every row the
    ''' condition selects receives the same new values.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal g_servicemaster As g_ServiceMaster, ByVal criteria As String) As Integer
        Return (Update(g_servicemaster, criteria, Nothing, String.Empty))
    End Function


    Public Overloads Shared Function Update(ByVal g_servicemaster As g_ServiceMaster, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return (Update(g_servicemaster, criteria, Nothing, connectionStringName))
    End Function


    Public Overloads Shared Function Update(ByVal g_servicemaster As g_ServiceMaster, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return (Update(g_servicemaster, criteria, transaction, String.Empty))
    End Function

    ''' <summary>
    ''' Updates a record in the g_ServiceMaster table
    ''' </summary>
    ''' <param name="g_servicemaster">A Model class g_ServiceMaster object.</param>
    Public Overloads Shared Function Update(ByVal g_servicemaster As g_ServiceMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Returns the count of rows affected. It returns 0 without touching the database when the
        ' model supplies no value to set.
        Dim db As Database
        '-- Bind the value supplied in the connection string name to variable - connectionstring
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        '-- Now create a object of StringBuilder and append the update statement with 
        '-- columns if the data is supplied in the model object.
        Dim sqlQuery As New StringBuilder

        ' Only members that carry a value join the SET list, so a Nothing string or an empty
        ' Nullable leaves that column unchanged. A comma is written before every column but the
        ' first, by checking whether anything has been appended yet.
        If Not g_servicemaster.NAME Is Nothing Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("NAME = {0}", db.BuildParameterName("NAME"))
        End If
        If Not g_servicemaster.Code Is Nothing Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If
        If g_servicemaster.Amount.HasValue Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If
        If g_servicemaster.AssetHeadId.HasValue Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("AssetHeadId = {0}", db.BuildParameterName("AssetHeadId"))
        End If
        If g_servicemaster.AssetAmount.HasValue Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("AssetAmount = {0}", db.BuildParameterName("AssetAmount"))
        End If
        If g_servicemaster.IncomeHeadId.HasValue Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("IncomeHeadId = {0}", db.BuildParameterName("IncomeHeadId"))
        End If
        If g_servicemaster.IncomeAmount.HasValue Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("IncomeAmount = {0}", db.BuildParameterName("IncomeAmount"))
        End If

        ' When there is nothing to set, no statement is built or run, and the caller gets 0, the
        ' same result as an update that matched no rows.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        '-- Add to the update query the condition
        If String.IsNullOrEmpty(criteria) Then
            ' This is the key match used when no criteria is given; the ServiceId parameter for it
            ' is added further down under the same condition.
            sqlQuery.AppendFormat("  where  ServiceId = {0}", db.BuildParameterName("ServiceId"))
        Else
            ' The criteria string is placed after WHERE exactly as given, so it must be valid SQL
            ' for this table, and it carries no parameters of its own.
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        '-- Now insert the statement update in the string builder.
        sqlQuery.Insert(0, "update g_ServiceMaster set ")

        cmd = db.GetSqlStringCommand(sqlQuery.ToString())

        ' Each parameter is added under exactly the same condition that put its placeholder in the
        ' SET list. Changing one test without the other leaves either a placeholder with no value
        ' or a parameter the SQL never uses.
        If Not g_servicemaster.NAME Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("NAME"), DbType.String, g_servicemaster.NAME)
        End If
        If Not g_servicemaster.Code Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, g_servicemaster.Code)
        End If
        If g_servicemaster.Amount.HasValue Then
            ' Decimal.MinValue and Integer.MinValue act as markers for clearing a column. The
            ' member counts as having a value, so its column is in the SET list, but DBNull.Value
            ' is sent and NULL is stored. In the example above, AssetHeadId becomes NULL while
            ' Amount becomes 5. Strings have no such marker, so NAME and Code cannot be cleared
            ' this way.
            If g_servicemaster.Amount.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, g_servicemaster.Amount)
            End If
        End If
        If g_servicemaster.AssetHeadId.HasValue Then
            If g_servicemaster.AssetHeadId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AssetHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AssetHeadId"), DbType.Int32, g_servicemaster.AssetHeadId)
            End If
        End If
        If g_servicemaster.AssetAmount.HasValue Then
            If g_servicemaster.AssetAmount.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AssetAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AssetAmount"), DbType.Decimal, g_servicemaster.AssetAmount)
            End If
        End If
        If g_servicemaster.IncomeHeadId.HasValue Then
            If g_servicemaster.IncomeHeadId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IncomeHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("IncomeHeadId"), DbType.Int32, g_servicemaster.IncomeHeadId)
            End If
        End If
        If g_servicemaster.IncomeAmount.HasValue Then
            If g_servicemaster.IncomeAmount.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IncomeAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("IncomeAmount"), DbType.Decimal, g_servicemaster.IncomeAmount)
            End If
        End If

        '-- Add the parameter for Primary Key(s) only is the where condition 
        '-- is formed on the basis of primary key(s)
        If String.IsNullOrEmpty(criteria) Then
            ' Only the key path needs the model's ServiceId; when criteria is given, the model's
            ' key plays no part.
            db.AddInParameter(cmd, db.BuildParameterName("ServiceId"), DbType.Int32, g_servicemaster.ServiceId)
        End If
        '-- Depending on whether the transaction object is supplied, execute the query.
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed, which becomes the result of
                ' every Update overload.
                Return (db.ExecuteNonQuery(cmd))
            Else
                Return (db.ExecuteNonQuery(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

#End Region

#Region " Delete Method "

    ''' <summary>
    ''' Delete a record from the g_ServiceMaster Table
    ''' </summary>
    ''' <param name="g_servicemaster">A Model class g_ServiceMaster object.</param>
    Public Overloads Shared Function Delete(ByVal g_servicemaster As g_ServiceMaster) As Integer
        ' Key delete: the model's ServiceId selects the row.
        Return (Delete(g_servicemaster, Nothing, Nothing, String.Empty))
    End Function


    Public Overloads Shared Function Delete(ByVal g_servicemaster As g_ServiceMaster, ByVal transaction As DbTransaction) As Integer
        Return (Delete(g_servicemaster, Nothing, transaction, String.Empty))
    End Function


    Public Overloads Shared Function Delete(ByVal g_servicemaster As g_ServiceMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return (Delete(g_servicemaster, Nothing, transaction, connectionStringName))
    End Function


    ''' <summary>
    ''' The model is Nothing here, so criteria must be non-empty; an empty criteria would make the
    ''' full overload read ServiceId from a Nothing model.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        Return (Delete(Nothing, criteria, Nothing, String.Empty))
    End Function


    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return (Delete(Nothing, criteria, Nothing, connectionStringName))
    End Function


    ''' <summary>
    ''' Criteria delete inside the caller's transaction; committing or rolling back is left to the
    ''' caller.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return (Delete(Nothing, criteria, transaction, String.Empty))
    End Function

    ''' <summary>
    ''' Delete a record from the g_ServiceMaster Table
    ''' </summary>
    ''' <param name="g_servicemaster">A Model class g_ServiceMaster object.</param>
    Public Overloads Shared Function Delete(ByVal g_servicemaster As g_ServiceMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' When criteria is empty, the model must be supplied because its ServiceId fills the WHERE
        ' parameter; otherwise the model is not used at all. Returns the number of rows removed.
        Dim db As Database
        '-- Bind the value supplied in the connection string name to variable - connectionstring
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        '-- Now create a object of StringBuilder and append the DELETE statement at the end.
        Dim sqlQuery As New StringBuilder
        sqlQuery.AppendFormat("delete from g_ServiceMaster")

        '-- Add to the DELETE clause the WHERE condition.
        '-- The where condition can be passed as a parameter.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where ServiceId =  {0}", db.BuildParameterName("ServiceId"))
        Else
            ' The condition is inserted as given, so one call can remove many rows; for example,
            ' criteria "Amount = 0" removes each row whose Amount is zero.
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If


        cmd = db.GetSqlStringCommand(sqlQuery.ToString())
        '-- Add parameters for the where clause.
        '-- Add the parameter if and only if 
        '-- the where clause is formed on the basis of primary keys.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("ServiceId"), DbType.Int32, g_servicemaster.ServiceId)
        End If

        '-- Depending on whether the transaction object is supplied, execute the query.
        Try
            If transaction Is Nothing Then
                Return (db.ExecuteNonQuery(cmd))
            Else
                Return (db.ExecuteNonQuery(cmd, transaction))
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

#Region " BuildList Method "

    ''' <summary>
    ''' Builds "select * from g_ServiceMaster", plus " where " and the criteria when one is given,
    ''' so an empty criteria returns the whole table. Unlike the write methods there is no
    ''' transaction overload, and the query always runs on its own.
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_ServiceMaster)
        Dim sql As String = "select * from g_ServiceMaster"
        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql + " where " + criteria
        End If
        Dim db As Database
        '-- Bind the value supplied in the connection string name to variable - connectionstring
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            ' BuildList reads the reader to its end before returning, so the list is complete by
            ' the time the Finally block closes the reader.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed on both success and failure; if ExecuteReader itself failed,
            ' dataReader is still Nothing and is skipped.
            If Not dataReader Is Nothing Then

                If ((Not dataReader.IsClosed)) Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Every row of the table, on the default connection.
    ''' </summary>
    Public Overloads Shared Function Retrieve() As List(Of g_ServiceMaster)
        Return Retrieve(String.Empty, String.Empty)
    End Function


    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of g_ServiceMaster)
        Return Retrieve(criteria, String.Empty)
    End Function


    Public Overloads Shared Function RetrieveByKey(ByVal serviceid As Integer, ByVal connectionStringName As String) As g_ServiceMaster
        ' The key is formatted straight into the criteria, so serviceid 7 gives "ServiceId = 7",
        ' and only an integer reaches the SQL here.
        Dim g_servicemasterList As List(Of g_ServiceMaster) = Retrieve(String.Format("ServiceId = {0}", serviceid), connectionStringName)
        ' A missing key yields Nothing; if several rows matched, only the first one read would be
        ' returned.
        If g_servicemasterList.Count = 0 Then
            Return Nothing
        Else
            Return g_servicemasterList(0)
        End If

    End Function


    ''' <summary>
    ''' Default-connection lookup by key through the same criteria path.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal serviceid As Integer) As g_ServiceMaster
        Return RetrieveByKey(serviceid, String.Empty)
    End Function


    ''' <summary>
    ''' Expects an open reader positioned before its first row. Returns an empty list, never
    ''' Nothing, when no rows are read.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of g_ServiceMaster)
        Dim g_servicemasterList As New List(Of g_ServiceMaster)
        Dim g_servicemaster As g_ServiceMaster
        '-- Since we know that this private method is called from public method
        '-- we can deduce that datareader will be always opened.
        '-- Run a while loop over the datareader and create the list of object
        While dataReader.Read()
            ' A new object is created per row. A DBNull column is skipped, so that member keeps
            ' whatever the g_ServiceMaster constructor leaves in it. Each column is looked up by
            ' name, so a select that lacks one of these eight names makes the lookup fail.
            g_servicemaster = New g_ServiceMaster
            If Not IsDBNull(dataReader("ServiceId")) Then g_servicemaster.ServiceId = CType(dataReader("ServiceId"), Integer)
            If Not IsDBNull(dataReader("NAME")) Then g_servicemaster.NAME = CType(dataReader("NAME"), String)
            If Not IsDBNull(dataReader("Code")) Then g_servicemaster.Code = CType(dataReader("Code"), String)
            If Not IsDBNull(dataReader("Amount")) Then g_servicemaster.Amount = CType(dataReader("Amount"), Decimal)
            If Not IsDBNull(dataReader("AssetHeadId")) Then g_servicemaster.AssetHeadId = CType(dataReader("AssetHeadId"), Integer)
            If Not IsDBNull(dataReader("AssetAmount")) Then g_servicemaster.AssetAmount = CType(dataReader("AssetAmount"), Decimal)
            If Not IsDBNull(dataReader("IncomeHeadId")) Then g_servicemaster.IncomeHeadId = CType(dataReader("IncomeHeadId"), Integer)
            If Not IsDBNull(dataReader("IncomeAmount")) Then g_servicemaster.IncomeAmount = CType(dataReader("IncomeAmount"), Decimal)

            g_servicemasterList.Add(g_servicemaster)
        End While

        Return g_servicemasterList
    End Function

#End Region

#Region " MISC Methods "
    ''' <summary>
    ''' Returns a Collection of generic type g_ServiceMaster by filling up the Model class 
    ''' object with the DataTable object
    ''' </summary>
    ''' <param name="dt">The datatable providing the data.</param>
    ''' <returns>A Generic Collection if successful else it returns a Null.</returns>

    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_ServiceMaster)
        ' Zero rows gives Nothing rather than an empty list, unlike Retrieve, so callers must
        ' check for Nothing.
        If dt.Rows.Count = 0 Then Return Nothing

        Dim g_servicemasterObject As g_ServiceMaster
        Dim g_servicemasterCollection As List(Of g_ServiceMaster) = New List(Of g_ServiceMaster)
        Dim dr As DataRow
        Dim pdc As PropertyInfo()
        g_servicemasterObject = New g_ServiceMaster

        ' The property list is read once from a throwaway instance and reused for each row. Every
        ' public property of g_ServiceMaster must have a column of the same name in dt, or the row
        ' lookup throws.
        pdc = (g_servicemasterObject.GetType()).GetProperties()
        '-- Load the datatable rows into the list object.
        For Each dr In dt.Rows
            g_servicemasterObject = New g_ServiceMaster

            For Each drp As PropertyInfo In pdc
                ' DBNull maps to Nothing, which for a Nullable property means no value. Non-null
                ' cells go to SetValue without any conversion, so each column's type must already
                ' match its property; for example, a Decimal cell is not accepted by an Integer
                ' property.
                If dr.Item(drp.Name) Is DBNull.Value Then
                    drp.SetValue(g_servicemasterObject, Nothing, Nothing)
                Else
                    drp.SetValue(g_servicemasterObject, dr.Item(drp.Name), Nothing)
                End If
            Next

            g_servicemasterCollection.Add(g_servicemasterObject)
        Next

        g_servicemasterObject = Nothing
        '-- return the List.
        pdc = Nothing
        Return g_servicemasterCollection

    End Function


    ''' <summary>
    ''' Returns the Collection Generic type of g_ServiceMaster object as a DataTable.
    ''' </summary>
    ''' <param name="g_servicemasterList">The generic collection representing a list of g_ServiceMaster class.</param>
    ''' <returns>A DataTable if successful, else it returns a null.</returns>
    Public Shared Function ToDataTable(ByVal g_servicemasterList As List(Of g_ServiceMaster)) As DataTable

        ' An empty list returns Nothing, not an empty table, matching the behaviour of
        ' ToListOfObjects.
        If g_servicemasterList.Count = 0 Then Return Nothing

        Dim dt As New DataTable
        ' Columns are taken from the runtime type of the first item, one per public property, in
        ' the order GetProperties returns them.
        Dim pdc As PropertyInfo() = g_servicemasterList(0).GetType().GetProperties()
        Dim dr As DataRow
        Dim i As Int32 = 0
        For i = 0 To pdc.Length - 1
            Dim pi As PropertyInfo = pdc(i)
            If pi.PropertyType.IsGenericType Then
                ' A DataColumn cannot hold a Nullable type, so for a generic property the element
                ' type name is cut from the type's text form. For example,
                ' "System.Nullable`1[System.Decimal]" becomes "System.Decimal", which is then
                ' resolved by Type.GetType without throwing and ignoring case.
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
        Next

        For i = 0 To g_servicemasterList.Count - 1
            Dim g_servicemaster As g_ServiceMaster = g_servicemasterList(i)
            dr = dt.NewRow()
            For Each drp As PropertyInfo In pdc
                ' A Nothing property value, including a Nullable with no value, becomes
                ' DBNull.Value in the row; any other value is stored as its boxed value.
                If drp.GetValue(g_servicemaster, Nothing) Is Nothing Then
                    dr(drp.Name) = DBNull.Value
                Else
                    dr(drp.Name) = drp.GetValue(g_servicemaster, Nothing)
                End If
            Next

            ' Rows are added in list order, so row i of the table corresponds to item i of the
            ' list.
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        pdc = Nothing
        Return dt
    End Function

#End Region

End Class
End Namespace
