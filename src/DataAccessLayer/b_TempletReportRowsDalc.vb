#Region "Namespace"
Imports System.Text
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>
''' Static data access for the b_TempletReportRows table. Insert, update, delete and retrieve each
''' have thin overloads that forward to one master method, and two reflection helpers convert
''' between row objects and a DataTable. Each master method creates its Database from the given
''' connection string name, or from ConfigManager.ConnectionStringName when that name is empty, and
''' builds parameterized SQL through BuildParameterName. It closes the connection itself only when
''' no transaction is passed, so a caller's transaction keeps its connection open until the caller
''' commits or rolls back.
''' </summary>
Public Class b_TempletReportRowsDalc

#Region "Insert Overloading Method"

    ''' <summary>
    ''' Uses the default connection and no transaction. The literal 0 goes to the ByRef id, so the
    ''' identity the database generates is thrown away; use an overload that takes
    ''' TempletReportRowId to learn the new key.
    ''' </summary>
    Public Shared Sub Insert(b_templetreportrows as b_TempletReportRows)
        Insert(b_templetreportrows, Nothing, String.Empty, 0)    
    End Sub

    ''' <summary>
    ''' Same as the overload above but against the named connection; the generated id is again
    ''' discarded.
    ''' </summary>
    Public Shared Sub Insert(b_templetreportrows as b_TempletReportRows, connectionStringName As String)
        Insert(b_templetreportrows, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' The caller's variable is passed on ByRef, so after the call it holds the identity value that
    ''' scope_identity() returned for the new row.
    ''' </summary>
    Public Shared Sub Insert(b_templetreportrows as b_TempletReportRows, ByRef TempletReportRowId as Integer)
        Insert(b_templetreportrows, Nothing, String.Empty, TempletReportRowId)
    End Sub

    Public Shared Sub Insert(b_templetreportrows as b_TempletReportRows, connectionStringName As String, ByRef TempletReportRowId as Integer)
        Insert(b_templetreportrows, Nothing, connectionStringName, TempletReportRowId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction and leaves its connection open; the new key is written
    ''' back to TempletReportRowId.
    ''' </summary>
    Public Shared Sub Insert(b_templetreportrows as b_TempletReportRows, transaction As Data.Common.DbTransaction, ByRef TempletReportRowId as Integer)
        Insert(b_templetreportrows, transaction, String.Empty, TempletReportRowId)
    End Sub

    ''' <summary>
    ''' With a transaction, the command executes on that transaction's connection; the connection
    ''' string name only selects the Database object that names the parameters and runs the command.
    ''' The new key is discarded.
    ''' </summary>
    Public Shared Sub Insert(b_templetreportrows as b_TempletReportRows, transaction As Data.Common.DbTransaction, connectionStringName As String)
        Insert(b_templetreportrows, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(b_templetreportrows As b_TempletReportRows, transaction As Data.Common.DbTransaction)
        Insert(b_templetreportrows, transaction, String.Empty, 0)
    End Sub

#End Region

#Region "Master Insert Method"

    ''' <summary>
    ''' Sends one batch: an insert that lists all nine non-key columns, then "select
    ''' scope_identity()". On SQL Server that returns the identity generated in the same scope, so
    ''' ExecuteScalar yields the new TempletReportRowId. Every column is always sent, so a property
    ''' that is Nothing is written as an explicit NULL rather than left to a column default. The
    ''' object's own TempletReportRowId is neither read nor set; the new key comes back only through
    ''' the ByRef parameter.
    ''' </summary>
    Public Shared Sub Insert(b_templetreportrows As b_TempletReportRows, transaction As Data.Common.DbTransaction, connectionStringName As String, ByRef TempletReportRowId As Integer)
        Dim dbCommand As Common.DbCommand
        Dim o As Object
        Dim dbSmartPortal As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            dbSmartPortal = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbSmartPortal = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder()

        sqlCommand.Append("insert into b_TempletReportRows(")
        sqlCommand.Append("[TempletReportId], [ParentTempletReportRowId], [GroupTitle], [IsGroup], [PrintOrder], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlCommand.Append(") values( ")

        sqlCommand.AppendFormat("{0}", dbSmartPortal.BuildParameterName("TempletReportId"))
        sqlCommand.AppendFormat(", {0}", dbSmartPortal.BuildParameterName("ParentTempletReportRowId"))
        sqlCommand.AppendFormat(", {0}", dbSmartPortal.BuildParameterName("GroupTitle"))
        sqlCommand.AppendFormat(", {0}", dbSmartPortal.BuildParameterName("IsGroup"))
        sqlCommand.AppendFormat(", {0}", dbSmartPortal.BuildParameterName("PrintOrder"))
        sqlCommand.AppendFormat(", {0}", dbSmartPortal.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", dbSmartPortal.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", dbSmartPortal.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", dbSmartPortal.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        ' The select sits in the same command text as the insert, so scope_identity sees this
        ' insert's identity. ExecuteScalar returns the first column of the first row, for example
        ' 42, and CType turns it into the Integer for the ByRef parameter.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = dbSmartPortal.GetSqlStringCommand(sqlCommand.ToString())

        ' Each nullable property maps Nothing to DBNull.Value so the column is stored as NULL; any
        ' other value is passed boxed with the declared DbType.
        If b_templetreportrows.TempletReportId IsNot Nothing Then
            o = b_templetreportrows.TempletReportId
        Else
            o = DBNull.Value
        End If

        dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("TempletReportId"), DbType.Int32, o)

        If b_templetreportrows.ParentTempletReportRowId IsNot Nothing Then
            o = b_templetreportrows.ParentTempletReportRowId
        Else
            o = DBNull.Value
        End If

        dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("ParentTempletReportRowId"), DbType.Int32, o)

        If b_templetreportrows.GroupTitle IsNot Nothing Then
            o = b_templetreportrows.GroupTitle
        Else
            o = DBNull.Value
        End If

        dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("GroupTitle"), DbType.String, o)

        If b_templetreportrows.IsGroup IsNot Nothing Then
            o = b_templetreportrows.IsGroup
        Else
            o = DBNull.Value
        End If

        dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("IsGroup"), DbType.Boolean, o)

        ' Integer columns here have no Int32.MinValue sentinel, unlike Update: a PrintOrder of
        ' Int32.MinValue is inserted as that number, not as NULL.
        If b_templetreportrows.PrintOrder IsNot Nothing Then
            o = b_templetreportrows.PrintOrder
        Else
            o = DBNull.Value
        End If

        dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("PrintOrder"), DbType.Int32, o)

        If b_templetreportrows.CreatedBy IsNot Nothing Then
            o = b_templetreportrows.CreatedBy
        Else
            o = DBNull.Value
        End If

        dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("CreatedBy"), DbType.Int32, o)

        ' Dates also treat DateTime.MinValue as unset, so a CreatedOn holding DateTime.MinValue is
        ' stored as NULL, the same as Nothing.
        If b_templetreportrows.CreatedOn IsNot Nothing AndAlso b_templetreportrows.CreatedOn.Value <> DateTime.MinValue Then
            o = b_templetreportrows.CreatedOn
        Else
            o = DBNull.Value
        End If

        dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("CreatedOn"), DbType.DateTime, o)

        If b_templetreportrows.LastModifiedBy IsNot Nothing Then
            o = b_templetreportrows.LastModifiedBy
        Else
            o = DBNull.Value
        End If

        dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

        If b_templetreportrows.LastModifiedOn IsNot Nothing AndAlso b_templetreportrows.LastModifiedOn.Value <> DateTime.MinValue Then
            o = b_templetreportrows.LastModifiedOn
        Else
            o = DBNull.Value
        End If

        dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)


        ' Without a transaction, the Database object supplies and opens its own connection; with
        ' one, the command runs on the transaction's connection.
        Try
            If transaction Is Nothing Then
                TempletReportRowId = CType(dbSmartPortal.ExecuteScalar(dbCommand), Integer)
            Else
                TempletReportRowId = CType(dbSmartPortal.ExecuteScalar(dbCommand, transaction), Integer)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this method owns. Closing a transaction's connection here
            ' would cut the caller's transaction off before it could commit.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Overloading Method"

    ''' <summary>
    ''' Key-based update with no transaction: only the non-Nothing properties are written, to the
    ''' row whose key equals the object's TempletReportRowId.
    ''' </summary>
    Public Shared Function Update(b_templetreportrows As b_TempletReportRows) As Integer
        Return Update(b_templetreportrows, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(b_templetreportrows As b_TempletReportRows, transaction As Data.Common.DbTransaction) As Integer
        Return Update(b_templetreportrows, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(b_templetreportrows As b_TempletReportRows, transaction As Data.Common.DbTransaction, connectionStringName As String) As Integer
        Return Update(b_templetreportrows, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria text goes straight after "where" as raw SQL. The object's TempletReportRowId is
    ''' then ignored, and every row the criteria matches receives the same values.
    ''' </summary>
    Public Shared Function Update(b_templetreportrows As b_TempletReportRows, criteria As String) As Integer
        Return Update(b_templetreportrows, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(b_templetreportrows As b_TempletReportRows, criteria As String, connectionStringName As String) As Integer
        Return Update(b_templetreportrows, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(b_templetreportrows As b_TempletReportRows, criteria As String, transaction As Data.Common.DbTransaction) As Integer
        Return Update(b_templetreportrows, criteria, transaction, String.Empty)
    End Function

#End Region

#Region "Master Update Method"

    ''' <summary>
    ''' Only properties that are not Nothing become SET assignments, so Nothing means "leave this
    ''' column unchanged". To write NULL, set an integer property to Int32.MinValue or a date to
    ''' DateTime.MinValue; the binding below turns those into DBNull. GroupTitle and IsGroup have no
    ''' such sentinel, so this method cannot null them. Returns the number of rows affected, or 0
    ''' without touching the database when no property is set.
    ''' </summary>
    Public Shared Function Update(b_templetreportrows As b_TempletReportRows, criteria As String, transaction As Data.Common.DbTransaction, connectionStringName As String) As Integer
        Dim dbCommand As Common.DbCommand
        Dim dbSmartPortal As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            dbSmartPortal = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbSmartPortal = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder()

        If b_templetreportrows.TempletReportId IsNot Nothing Then

            ' A comma is added only when the builder already holds an assignment. For example,
            ' with only GroupTitle and PrintOrder set the text becomes "GroupTitle = @GroupTitle,
            ' PrintOrder = @PrintOrder", since BuildParameterName adds the @ prefix on SQL Server.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("TempletReportId = {0}", dbSmartPortal.BuildParameterName("TempletReportId"))
        End If

        If b_templetreportrows.ParentTempletReportRowId IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("ParentTempletReportRowId = {0}", dbSmartPortal.BuildParameterName("ParentTempletReportRowId"))
        End If

        If b_templetreportrows.GroupTitle IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("GroupTitle = {0}", dbSmartPortal.BuildParameterName("GroupTitle"))
        End If

        If b_templetreportrows.IsGroup IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("IsGroup = {0}", dbSmartPortal.BuildParameterName("IsGroup"))
        End If

        If b_templetreportrows.PrintOrder IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("PrintOrder = {0}", dbSmartPortal.BuildParameterName("PrintOrder"))
        End If

        If b_templetreportrows.CreatedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", dbSmartPortal.BuildParameterName("CreatedBy"))
        End If

        ' The date assignment is added even when the value is DateTime.MinValue; the binding
        ' further down decides whether that value is sent as NULL.
        If b_templetreportrows.CreatedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", dbSmartPortal.BuildParameterName("CreatedOn"))
        End If

        If b_templetreportrows.LastModifiedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", dbSmartPortal.BuildParameterName("LastModifiedBy"))
        End If

        If b_templetreportrows.LastModifiedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", dbSmartPortal.BuildParameterName("LastModifiedOn"))
        End If

        ' Returns before any connection is made. The caller gets 0 both when nothing was set and
        ' when no row matched.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria the update is keyed on the object's TempletReportRowId; with criteria
        ' that placeholder never appears in the text.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  TempletReportRowId = {0}", dbSmartPortal.BuildParameterName("TempletReportRowId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The set-list is built first so that each separator check starts from an empty builder;
        ' the prefix is inserted at index 0 afterwards. With only PrintOrder set, the result is
        ' "update b_TempletReportRows set PrintOrder = @PrintOrder  where  TempletReportRowId =
        ' @TempletReportRowId".
        sqlCommand.Insert(0, "update b_TempletReportRows set ")

        dbCommand = dbSmartPortal.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under exactly the same Nothing checks as the SET assignments above,
        ' so each placeholder gets one parameter. Changing one of these conditions without the
        ' matching one above leaves a placeholder unbound or adds a parameter the text never uses.
        If b_templetreportrows.TempletReportId IsNot Nothing Then

            ' Int32.MinValue is the null sentinel: it is sent as DBNull, so the column is set to
            ' NULL rather than to that number.
            If b_templetreportrows.TempletReportId.Value = Int32.MinValue Then
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("TempletReportId"), DbType.Int32, DBNull.Value)
            Else
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("TempletReportId"), DbType.Int32, b_templetreportrows.TempletReportId)
            End If
        End If

        If b_templetreportrows.ParentTempletReportRowId IsNot Nothing Then

            If b_templetreportrows.ParentTempletReportRowId.Value = Int32.MinValue Then
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("ParentTempletReportRowId"), DbType.Int32, DBNull.Value)
            Else
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("ParentTempletReportRowId"), DbType.Int32, b_templetreportrows.ParentTempletReportRowId)
            End If
        End If

        ' GroupTitle and IsGroup are bound as they are, so a non-Nothing value is always written
        ' literally.
        If b_templetreportrows.GroupTitle IsNot Nothing Then
            dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("GroupTitle"), DbType.String, b_templetreportrows.GroupTitle)
        End If

        If b_templetreportrows.IsGroup IsNot Nothing Then
            dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("IsGroup"), DbType.Boolean, b_templetreportrows.IsGroup)
        End If

        If b_templetreportrows.PrintOrder IsNot Nothing Then

            If b_templetreportrows.PrintOrder.Value = Int32.MinValue Then
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("PrintOrder"), DbType.Int32, DBNull.Value)
            Else
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("PrintOrder"), DbType.Int32, b_templetreportrows.PrintOrder)
            End If
        End If

        If b_templetreportrows.CreatedBy IsNot Nothing Then

            If b_templetreportrows.CreatedBy.Value = Int32.MinValue Then
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("CreatedBy"), DbType.Int32, b_templetreportrows.CreatedBy)
            End If
        End If

        If b_templetreportrows.CreatedOn IsNot Nothing Then

            If b_templetreportrows.CreatedOn.Value = DateTime.MinValue Then
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("CreatedOn"), DbType.DateTime, b_templetreportrows.CreatedOn)
            End If
        End If

        If b_templetreportrows.LastModifiedBy IsNot Nothing Then

            If b_templetreportrows.LastModifiedBy.Value = Int32.MinValue Then
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("LastModifiedBy"), DbType.Int32, b_templetreportrows.LastModifiedBy)
            End If
        End If

        If b_templetreportrows.LastModifiedOn IsNot Nothing Then

            If b_templetreportrows.LastModifiedOn.Value = DateTime.MinValue Then
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_templetreportrows.LastModifiedOn)
            End If
        End If


        ' The key parameter is bound only in the branch whose where-clause names it, matching the
        ' check made when the text was built.
        If String.IsNullOrEmpty(criteria) Then
            dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("TempletReportRowId"), DbType.Int32, b_templetreportrows.TempletReportRowId)
        End If

        ' ExecuteNonQuery returns the rows affected, which becomes this method's result; the
        ' Finally block still runs after the Return.
        Try
            If transaction Is Nothing Then
                Return dbSmartPortal.ExecuteNonQuery(dbCommand)
            Else
                Return dbSmartPortal.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Overloading Method"

    ''' <summary>
    ''' Deletes the single row whose key equals the object's TempletReportRowId; all other
    ''' properties are ignored.
    ''' </summary>
    Public Shared Function Delete(b_templetreportrows As b_TempletReportRows) As Integer
        Return Delete(b_templetreportrows, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(b_templetreportrows As b_TempletReportRows, transaction As Data.Common.DbTransaction) As Integer
        Return Delete(b_templetreportrows, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(b_templetreportrows As b_TempletReportRows, transaction As Data.Common.DbTransaction, connectionStringName As String) As Integer
        Return Delete(b_templetreportrows, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These overloads pass Nothing for the row object, so criteria must not be empty. With empty
    ''' criteria the master method reads TempletReportRowId from that object.
    ''' </summary>
    Public Shared Function Delete(criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(criteria As String, transaction As Data.Common.DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

#End Region

#Region "Master Delete Method"

    ''' <summary>
    ''' Deletes either by the object's key or by the raw criteria text and returns the number of
    ''' rows removed. A criteria that matches every row, such as "1 = 1", removes the whole table.
    ''' </summary>
    Public Shared Function Delete(b_templetreportrows As b_TempletReportRows, criteria As String, transaction As Data.Common.DbTransaction, connectionStringName As String) As Integer
        Dim dbSmartPortal As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            dbSmartPortal = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbSmartPortal = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder()

        sqlCommand.AppendFormat("delete from b_TempletReportRows")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where TempletReportRowId =  {0}", dbSmartPortal.BuildParameterName("TempletReportRowId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        Dim dbCommand As Common.DbCommand = dbSmartPortal.GetSqlStringCommand(sqlCommand.ToString())


        ' Bound only when the key-based where-clause was built, so the parameter list matches the
        ' placeholders in the text.
        If String.IsNullOrEmpty(criteria) Then
            dbSmartPortal.AddInParameter(dbCommand, dbSmartPortal.BuildParameterName("TempletReportRowId"), DbType.Int32, b_templetreportrows.TempletReportRowId)
        End If

        Try
            If transaction Is Nothing Then
                Return (dbSmartPortal.ExecuteNonQuery(dbCommand))
            Else
                Return (dbSmartPortal.ExecuteNonQuery(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in the other master methods, a connection is closed only when no transaction owns
            ' it.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Overloading Method"

    ''' <summary>
    ''' With no criteria, every row of the table is returned.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_TempletReportRows)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(criteria As String) As List(Of b_TempletReportRows)
        Return Retrieve(criteria, String.Empty)
    End Function

#End Region

#Region "Master Retrieve Method"

    ''' <summary>
    ''' Builds "select * from b_TempletReportRows" plus an optional where-clause; criteria
    ''' "TempletReportId = 7" gives "select * from b_TempletReportRows where TempletReportId = 7".
    ''' There is no transaction overload, so reads always run on a connection of their own. A query
    ''' with no rows returns an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of b_TempletReportRows)
        Dim sqlCommand As String = "select * from b_TempletReportRows"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        Dim dbSmartPortal As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            dbSmartPortal = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbSmartPortal = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try

            ' BuildList consumes the whole reader before Return, so the list is complete before
            ' the Finally block closes the reader.
            dataReader = CType(dbSmartPortal.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            ' Closing the reader releases it even when BuildList throws partway through the rows.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If

        End Try
    End Function

#End Region

#Region "Retrieve By primary key(s) Method"

    ''' <summary>
    ''' Formats the integer into the criteria text, so 15 becomes "TempletReportRowId = 15". Returns
    ''' Nothing when no row matches, otherwise the first row of the list.
    ''' </summary>
    Public Shared Function RetrieveByKey(templetreportrowid as int32, connectionStringName As String) As b_TempletReportRows

        Dim lstb_templetreportrows As List(Of b_TempletReportRows) = Retrieve(String.Format("TempletReportRowId = {0}", templetreportrowid), connectionStringName)

        If lstb_templetreportrows.Count = 0 Then
            Return Nothing
        End If

        return lstb_templetreportrows(0)

    End Function

    Public Shared Function RetrieveByKey(templetreportrowid as int32) As b_TempletReportRows

        Return RetrieveByKey(templetreportrowid, String.Empty)

    End Function

#End Region

#Region "BuildList Method"

    ''' <summary>
    ''' Reads every remaining row and fills one object per row, looking up columns by name. The
    ''' result set must therefore contain all ten named columns or the indexer throws. A DBNull
    ''' column leaves that property at its initial value. The reader is left open here; Retrieve
    ''' closes it.
    ''' </summary>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of b_TempletReportRows)

        Dim listOfb_TempletReportRows = New List(Of b_TempletReportRows)()
        Dim templetReportRow As b_TempletReportRows

        While dataReader.Read()
            templetReportRow = New b_TempletReportRows()

            ' CType requires each column value to convert to the property's type, so an int column
            ' feeds Int32 properties and a bit column feeds IsGroup.
            If Not IsDBNull(dataReader("TempletReportRowId")) Then templetReportRow.TempletReportRowId = CType(dataReader("TempletReportRowId"), Int32)
            If Not IsDBNull(dataReader("TempletReportId")) Then templetReportRow.TempletReportId = CType(dataReader("TempletReportId"), Int32)
            If Not IsDBNull(dataReader("ParentTempletReportRowId")) Then templetReportRow.ParentTempletReportRowId = CType(dataReader("ParentTempletReportRowId"), Int32)
            If Not IsDBNull(dataReader("GroupTitle")) Then templetReportRow.GroupTitle = CType(dataReader("GroupTitle"), String)
            If Not IsDBNull(dataReader("IsGroup")) Then templetReportRow.IsGroup = CType(dataReader("IsGroup"), Boolean)
            If Not IsDBNull(dataReader("PrintOrder")) Then templetReportRow.PrintOrder = CType(dataReader("PrintOrder"), Int32)
            If Not IsDBNull(dataReader("CreatedBy")) Then templetReportRow.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            If Not IsDBNull(dataReader("CreatedOn")) Then templetReportRow.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then templetReportRow.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then templetReportRow.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

            listOfb_TempletReportRows.Add(templetReportRow)
        End While

        Return listOfb_TempletReportRows

    End Function

#End Region

#Region "ToListOfObjects Method"

    ''' <summary>
    ''' Maps each DataRow to a new object by matching public property names to column names through
    ''' reflection. Returns Nothing for an empty table, not an empty list as Retrieve does. Every
    ''' public property needs a column of the same name, because the DataRow indexer throws for a
    ''' missing one. Values are assigned as they are, so each column's type must fit its property,
    ''' for example an Int32 column for an Int32? property.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of b_TempletReportRows)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim lstb_templetreportrows As New List(Of b_TempletReportRows)()
        Dim templetReportRow As New b_TempletReportRows()
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim piList As Reflection.PropertyInfo() = templetReportRow.[GetType]().GetProperties()
        For Each dr As DataRow In dt.Rows
            templetReportRow = New b_TempletReportRows()
            For Each info As Reflection.PropertyInfo In piList

                ' DBNull cannot be assigned to the properties, so it is turned into Nothing, which
                ' leaves a nullable property empty.
                If dr(info.Name) Is DBNull.Value Then
                    info.SetValue(templetReportRow, Nothing, Nothing)
                Else
                    info.SetValue(templetReportRow, dr(info.Name), Nothing)
                End If

            Next

            lstb_templetreportrows.Add(templetReportRow)
        Next
        templetReportRow = Nothing
        piList = Nothing

        Return lstb_templetreportrows

    End Function

#End Region

#Region "ToDataTable Method"

    ''' <summary>
    ''' Builds one DataTable column per public property of the first item, then one row per list
    ''' item. Returns Nothing for an empty list.
    ''' </summary>
    Public Shared Function ToDataTable(b_templetreportrowsList As List(Of b_TempletReportRows)) As DataTable

        If b_templetreportrowsList.Count = 0 Then
            Return Nothing
        End If

        Dim piList As Reflection.PropertyInfo() = b_templetreportrowsList(0).[GetType]().GetProperties()

        Dim dataTable As New DataTable()
        For Each info As Reflection.PropertyInfo In piList
            ' DataColumn does not accept Nullable types, so the underlying type name is cut out of
            ' the generic name. "System.Nullable`1[System.Int32]" becomes "[System.Int32]", then
            ' "System.Int32" once the brackets are removed. Type.GetType then resolves it without
            ' throwing and ignoring case.
            If info.PropertyType.IsGenericType() Then
                dataTable.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(info.Name, info.PropertyType))
            End If
        Next

        For Each templetReportRow As b_TempletReportRows In b_templetreportrowsList
            Dim dr As DataRow = dataTable.NewRow()

            For Each info As Reflection.PropertyInfo In piList
                ' A property that is Nothing is stored as DBNull, the DataRow form of a missing
                ' value, so it reads back as NULL.
                If info.GetValue(templetReportRow, Nothing) Is Nothing Then
                    dr(info.Name) = DBNull.Value
                Else
                    dr(info.Name) = info.GetValue(templetReportRow, Nothing)
                End If
            Next
            dataTable.Rows.Add(dr)
        Next

        piList = Nothing

        Return dataTable

    End Function

#End Region

End Class
End Namespace
