Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Data
Imports System.Data.Common
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Namespace DataAccessLayer
''' <summary>
''' Maps rows of the x_Scroll table to and from x_Scroll objects using Enterprise Library Database
''' commands built as SQL text. The overloads of Insert, Update, Delete and Retrieve fill in
''' defaults and forward to one full method each. When no connection string name is given, that
''' method uses the default name from ConfigManager. A supplied DbTransaction runs the command on
''' the caller's transaction; otherwise the command runs alone and its connection is closed
''' afterwards. Nullable properties control which columns are written, and DateTime.MinValue (plus
''' Int32.MinValue in Update) is sent as NULL. Two reflection helpers convert between a List(Of
''' x_Scroll) and a DataTable whose columns are named after the properties.
''' </summary>
Public Class x_ScrollDalc

#Region "Insert Methods"
    ''' <summary>
    ''' Passes a literal 0 for the ByRef identity, so the new ScrollId is discarded; use an overload
    ''' that takes a ScrollId variable to get it back.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_scroll As x_Scroll)
        Insert(x_scroll, Nothing, "", 0)
    End Sub

    Public Shared Sub Insert(ByVal x_scroll As x_Scroll, ByVal connectionStringName As String)
        Insert(x_scroll, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' The caller's ScrollId variable receives the identity generated for the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_scroll As x_Scroll, ByRef ScrollId As Int32)
        Insert(x_scroll, Nothing, "", ScrollId)
    End Sub

    Public Shared Sub Insert(ByVal x_scroll As x_Scroll, ByVal connectionStringName As String, ByRef ScrollId As Int32)
        Insert(x_scroll, Nothing, connectionStringName, ScrollId)
    End Sub

    Public Shared Sub Insert(ByVal x_scroll As x_Scroll, ByVal transaction As DbTransaction, ByRef ScrollId As Int32)
        Insert(x_scroll, transaction, "", ScrollId)
    End Sub

    Public Shared Sub Insert(ByVal x_scroll As x_Scroll, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(x_scroll, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal x_scroll As x_Scroll, ByVal transaction As DbTransaction)
        Insert(x_scroll, transaction, "", 0)
    End Sub

    ''' <summary>
    ''' Builds a single parameterised INSERT followed by "select scope_identity()" so that one
    ''' ExecuteScalar both inserts the row and returns its new key. ScrollId is not among the
    ''' inserted columns, so the database generates it.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_scroll As x_Scroll, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ScrollId As Int32)

        Dim db As Database

        ' An empty or Nothing name falls back to the configured default connection, and the same
        ' rule applies in Update, Delete and Retrieve.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim paramValue As Object

        ' The value list holds one parameter placeholder per column, in the same order as the
        ' column list, so both lists must be changed together.
        Dim sqlCommand As StringBuilder = New StringBuilder()

        sqlCommand.Append("insert into " + "x_Scroll" + "(")
        sqlCommand.Append("[ScrollNumber], [ScrollDate], [Source], [EnteredBy], [PassedBy1], [PassedBy2], [PassedBy3], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlCommand.Append(") values( ")

        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ScrollNumber"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ScrollDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Source"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy1"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy2"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy3"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))

        sqlCommand.Append(")")
        ' Runs in the same batch as the insert, so scope_identity returns the key created by this
        ' statement and not by some other session.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Integer properties that are Nothing become NULL; any other value, Int32.MinValue
        ' included, is stored as given, unlike Update.
        If x_scroll.ScrollNumber IsNot Nothing Then
            paramValue = x_scroll.ScrollNumber
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ScrollNumber"), DbType.Int32, paramValue)

        ' A date is sent as NULL both when it is Nothing and when it equals DateTime.MinValue, so
        ' an unset DateTime never reaches the database.
        If x_scroll.ScrollDate IsNot Nothing AndAlso x_scroll.ScrollDate.Value <> DateTime.MinValue Then
            paramValue = x_scroll.ScrollDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ScrollDate"), DbType.DateTime, paramValue)

        If x_scroll.Source IsNot Nothing Then
            paramValue = x_scroll.Source
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.Int32, paramValue)

        If x_scroll.EnteredBy IsNot Nothing Then
            paramValue = x_scroll.EnteredBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

        If x_scroll.PassedBy1 IsNot Nothing Then
            paramValue = x_scroll.PassedBy1
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy1"), DbType.Int32, paramValue)

        If x_scroll.PassedBy2 IsNot Nothing Then
            paramValue = x_scroll.PassedBy2
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy2"), DbType.Int32, paramValue)

        If x_scroll.PassedBy3 IsNot Nothing Then
            paramValue = x_scroll.PassedBy3
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy3"), DbType.Int32, paramValue)

        If x_scroll.CreatedBy IsNot Nothing Then
            paramValue = x_scroll.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If x_scroll.CreatedOn IsNot Nothing AndAlso x_scroll.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = x_scroll.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If x_scroll.LastModifiedBy IsNot Nothing Then
            paramValue = x_scroll.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If x_scroll.LastModifiedOn IsNot Nothing AndAlso x_scroll.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = x_scroll.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        ' Without a transaction the Database object opens and uses its own connection; with one,
        ' the command joins the caller's connection and transaction.
        If transaction Is Nothing Then

            Try

                ' scope_identity comes back as a decimal, and CType converts it to Int32 before it
                ' is stored in the ByRef ScrollId.
                ScrollId = CType(db.ExecuteScalar(dbCommand), Int32)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes the command's connection only when it is still open and no transaction
                ' was passed; in the transaction branch this condition is false, so the caller's
                ' connection is left open.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        Else

            Try

                ScrollId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End If
    End Sub

#End Region

#Region "Update Methods"


    ''' <summary>
    ''' Passes Nothing as the criteria, so the row is chosen by x_scroll.ScrollId.
    ''' </summary>
    Public Shared Function Update(ByVal x_scroll As x_Scroll) As Integer
        Return Update(x_scroll, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_scroll As x_Scroll, ByVal transaction As DbTransaction) As Integer
        Return Update(x_scroll, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_scroll As x_Scroll, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_scroll, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_scroll As x_Scroll, ByVal criteria As String) As Integer
        Return Update(x_scroll, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_scroll As x_Scroll, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_scroll, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_scroll As x_Scroll, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(x_scroll, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a partial UPDATE: each property that is Nothing is left out of the SET list, so that
    ''' column keeps its stored value. Returns the number of affected rows, or 0 without contacting
    ''' the database when no property is set.
    ''' </summary>
    Public Shared Function Update(ByVal x_scroll As x_Scroll, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder()

        ' The separator is added only when the builder already holds text, so the first assignment
        ' has no leading comma. For example, with only ScrollNumber and Source set the list
        ' becomes "ScrollNumber = @ScrollNumber, Source = @Source".
        If x_scroll.ScrollNumber IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("ScrollNumber = {0}", db.BuildParameterName("ScrollNumber"))

        End If

        If x_scroll.ScrollDate IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("ScrollDate = {0}", db.BuildParameterName("ScrollDate"))

        End If

        If x_scroll.Source IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Source = {0}", db.BuildParameterName("Source"))

        End If

        If x_scroll.EnteredBy IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))

        End If

        If x_scroll.PassedBy1 IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("PassedBy1 = {0}", db.BuildParameterName("PassedBy1"))

        End If

        If x_scroll.PassedBy2 IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("PassedBy2 = {0}", db.BuildParameterName("PassedBy2"))

        End If

        If x_scroll.PassedBy3 IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("PassedBy3 = {0}", db.BuildParameterName("PassedBy3"))

        End If

        If x_scroll.CreatedBy IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        If x_scroll.CreatedOn IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If x_scroll.LastModifiedBy IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If x_scroll.LastModifiedOn IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        ' An empty SET list would produce invalid SQL, so the method stops here and reports 0
        ' rows.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Criteria text replaces the key filter and is appended to the SQL exactly as given, so it
        ' can match many rows and must be valid SQL for this table.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  ScrollId = {0}", db.BuildParameterName("ScrollId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The "update x_Scroll set" prefix is inserted last because the builder's emptiness was
        ' used above to decide on separators and the early return.
        sqlCommand.Insert(0, "update " + "x_Scroll" + " set ")

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under exactly the same Nothing checks as the SET clauses, so every
        ' placeholder in the text gets a value.
        If x_scroll.ScrollNumber IsNot Nothing Then
            ' A sentinel value of Int32.MinValue clears the column to NULL, which is how a caller
            ' sets an integer column back to NULL.
            If x_scroll.ScrollNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ScrollNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ScrollNumber"), DbType.Int32, x_scroll.ScrollNumber)
            End If
        End If

        If x_scroll.ScrollDate IsNot Nothing Then
            If x_scroll.ScrollDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ScrollDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ScrollDate"), DbType.DateTime, x_scroll.ScrollDate)
            End If
        End If

        If x_scroll.Source IsNot Nothing Then
            If x_scroll.Source.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.Int32, x_scroll.Source)
            End If
        End If

        If x_scroll.EnteredBy IsNot Nothing Then
            If x_scroll.EnteredBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_scroll.EnteredBy)
            End If
        End If

        If x_scroll.PassedBy1 IsNot Nothing Then
            If x_scroll.PassedBy1.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy1"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy1"), DbType.Int32, x_scroll.PassedBy1)
            End If
        End If

        If x_scroll.PassedBy2 IsNot Nothing Then
            If x_scroll.PassedBy2.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy2"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy2"), DbType.Int32, x_scroll.PassedBy2)
            End If
        End If

        If x_scroll.PassedBy3 IsNot Nothing Then
            If x_scroll.PassedBy3.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy3"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy3"), DbType.Int32, x_scroll.PassedBy3)
            End If
        End If

        If x_scroll.CreatedBy IsNot Nothing Then
            If x_scroll.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_scroll.CreatedBy)
            End If
        End If

        If x_scroll.CreatedOn IsNot Nothing Then
            If x_scroll.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_scroll.CreatedOn)
            End If
        End If

        If x_scroll.LastModifiedBy IsNot Nothing Then
            If x_scroll.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_scroll.LastModifiedBy)
            End If
        End If

        If x_scroll.LastModifiedOn IsNot Nothing Then
            If x_scroll.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_scroll.LastModifiedOn)
            End If
        End If

        ' The ScrollId parameter exists only when the key filter was written, matching the where
        ' clause chosen above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ScrollId"), DbType.Int32, x_scroll.ScrollId)
        End If

        ' ExecuteNonQuery returns the provider's count of affected rows, which becomes the result
        ' of Update.
        If transaction Is Nothing Then
            Try
                Return db.ExecuteNonQuery(dbCommand)
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        Else
            Try
                Return db.ExecuteNonQuery(dbCommand, transaction)
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End If

    End Function

#End Region

#Region "Delete Methods"
    ''' <summary>
    ''' Deletes by x_scroll.ScrollId; only that key is read from the object.
    ''' </summary>
    Public Shared Function Delete(ByVal x_scroll As x_Scroll) As Integer
        Return Delete(x_scroll, Nothing, Nothing, String.Empty)
    End Function


    Public Shared Function Delete(ByVal x_scroll As x_Scroll, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_scroll, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_scroll As x_Scroll, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_scroll, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-only overloads pass Nothing for the object, which works because the key is read
    ''' only when criteria is empty.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function


    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes rows from x_Scroll, by key when criteria is empty and otherwise by the criteria
    ''' text. Returns the count of deleted rows.
    ''' </summary>
    Public Shared Function Delete(ByVal x_scroll As x_Scroll, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim sqlCommand As New StringBuilder()

        sqlCommand.AppendFormat("delete from " + "x_Scroll")

        ' When criteria is empty, x_scroll must be supplied because its ScrollId feeds the key
        ' parameter below.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where ScrollId =  {0}", db.BuildParameterName("ScrollId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The parameter is added under the same test that wrote the placeholder, so text and
        ' parameters stay in step.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ScrollId"), DbType.Int32, x_scroll.ScrollId)
        End If

        ' With no transaction each delete is committed on its own; with one, it is only final when
        ' the caller commits.
        If transaction Is Nothing Then
            Try
                Return db.ExecuteNonQuery(dbCommand)
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        Else
            Try
                Return db.ExecuteNonQuery(dbCommand, transaction)
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End If

    End Function
#End Region

#Region "Retrieve Methods"
    ''' <summary>
    ''' Returns every row matching the criteria as new x_Scroll objects, or an empty list when
    ''' nothing matches. Empty criteria selects the whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_Scroll)

        Dim sqlCommand As String = "select * from " + "x_Scroll"

        ' Criteria is placed after "where" exactly as given, for example "ScrollNumber = 7" gives
        ' "select * from x_Scroll where ScrollNumber = 7".
        If (Not String.IsNullOrEmpty(criteria)) Then
            sqlCommand += " where " + criteria
        End If

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim iDataReader As IDataReader

        iDataReader = Nothing

        ' The list is fully built before the reader is closed, because BuildList consumes every
        ' row while the reader is still open.
        Try

            iDataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(iDataReader)

        Catch ex As Exception
            Throw ex
        Finally
            ' Closing the reader in Finally releases its connection even when BuildList throws
            ' partway through.
            If (iDataReader IsNot Nothing) AndAlso (Not iDataReader.IsClosed) Then
                iDataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of x_Scroll)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_Scroll)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Returns the single row with this key, or Nothing when no row has it.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal scrollid As Integer, ByVal connectionStringName As String) As x_Scroll
        Dim x_scrolls As List(Of x_Scroll)

        ' The key is an Integer formatted into the criteria, for example 42 gives "ScrollId = 42".
        ' If several rows matched, only the first one read would be returned.
        x_scrolls = Retrieve(String.Format("ScrollId = {0}", scrollid), connectionStringName)

        If x_scrolls.Count = 0 Then
            Return Nothing
        Else
            Return x_scrolls(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal scrollid As Integer) As x_Scroll
        Return RetrieveByKey(scrollid, String.Empty)
    End Function
    ''' <summary>
    ''' Reads every remaining row of the reader, and each column is looked up by name, so the result
    ''' set must contain all twelve columns used here.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_Scroll)

        Dim x_scrollList As New List(Of x_Scroll)()

        Dim scroll As x_Scroll
        While (dataReader.Read())
            scroll = New x_Scroll()

            ' A NULL column leaves that property at the value a new x_Scroll starts with, so
            ' nullable properties stay Nothing.
            If Not IsDBNull(dataReader("ScrollId")) Then
                scroll.ScrollId = CType(dataReader("ScrollId"), Int32)
            End If

            If Not IsDBNull(dataReader("ScrollNumber")) Then
                scroll.ScrollNumber = CType(dataReader("ScrollNumber"), Int32)
            End If

            If Not IsDBNull(dataReader("ScrollDate")) Then
                scroll.ScrollDate = CType(dataReader("ScrollDate"), DateTime)
            End If

            If Not IsDBNull(dataReader("Source")) Then
                scroll.Source = CType(dataReader("Source"), Int32)
            End If

            If Not IsDBNull(dataReader("EnteredBy")) Then
                scroll.EnteredBy = CType(dataReader("EnteredBy"), Int32)
            End If

            If Not IsDBNull(dataReader("PassedBy1")) Then
                scroll.PassedBy1 = CType(dataReader("PassedBy1"), Int32)
            End If

            If Not IsDBNull(dataReader("PassedBy2")) Then
                scroll.PassedBy2 = CType(dataReader("PassedBy2"), Int32)
            End If

            If Not IsDBNull(dataReader("PassedBy3")) Then
                scroll.PassedBy3 = CType(dataReader("PassedBy3"), Int32)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                scroll.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                scroll.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                scroll.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                scroll.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            x_scrollList.Add(scroll)

        End While

        Return x_scrollList

    End Function
#End Region


#Region "List to Data Table"
    ''' <summary>
    ''' Creates one x_Scroll per row by assigning each public property from the column of the same
    ''' name. Returns Nothing rather than an empty list when the table has no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_Scroll)

        ' Callers must handle a Nothing result for an empty table, not just an empty list.
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim PropertyNames As Reflection.PropertyInfo()

            Dim x_scrollList As New List(Of x_Scroll)
            Dim data_x_scroll As New x_Scroll
            ' The property list is read once and reused for every row. Every property name must
            ' exist as a column, or dr.Item throws.
            PropertyNames = data_x_scroll.GetType().GetProperties()

            For Each dr As DataRow In dt.Rows

                Dim scroll As New x_Scroll

                For Each pi As Reflection.PropertyInfo In PropertyNames

                    ' DBNull becomes Nothing; any other value is assigned as stored, so the
                    ' column's type must fit the property's type.
                    If dr.Item(pi.Name) Is DBNull.Value Then
                        pi.SetValue(scroll, Nothing, Nothing)
                    Else
                        pi.SetValue(scroll, dr.Item(pi.Name), Nothing)
                    End If

                Next

                x_scrollList.Add(scroll)
            Next
            data_x_scroll = Nothing
            PropertyNames = Nothing
            Return x_scrollList
        End If

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of x_Scroll and one row per object.
    ''' Returns Nothing when the list is empty, because column types are taken from the first
    ''' element.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_scrollList As List(Of x_Scroll)) As DataTable
        If x_scrollList.Count = 0 Then
            Return Nothing
        Else
            Dim PropertyNames As Reflection.PropertyInfo()

            ' All elements are read with the first element's property list, so the list is
            ' expected to contain x_Scroll objects only.
            PropertyNames = x_scrollList(0).GetType().GetProperties()
            Dim dt As New DataTable
            Dim Idx As Integer
            For Idx = 0 To PropertyNames.Length - 1
                Dim columnName As Reflection.PropertyInfo = DirectCast(PropertyNames(Idx), Reflection.PropertyInfo)
                ' A Nullable property cannot be a DataColumn type, so its inner type is taken from
                ' the type name. For example "System.Nullable`1[System.Int32]" is cut at "[" and
                ' stripped of brackets to give "System.Int32". The Type.GetType arguments turn off
                ' errors and ignore case.
                If (columnName.PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn(columnName.Name, Type.GetType(columnName.PropertyType.ToString().Substring(columnName.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(columnName.Name, columnName.PropertyType))
                End If
            Next

            Idx = 0

            Dim dr As DataRow

            ' Rows are added in list order, so row n of the table matches element n of the list.
            While Idx < x_scrollList.Count

                Dim scroll As x_Scroll = x_scrollList(Idx)
                dr = dt.NewRow

                For idx2 As Integer = 0 To PropertyNames.Length - 1
                    Dim pi As Reflection.PropertyInfo = DirectCast(PropertyNames(idx2), Reflection.PropertyInfo)
                    ' A property that is Nothing is stored as DBNull.Value, the reverse of the
                    ' conversion in ToListOfObjects.
                    If (pi.GetValue(scroll, Nothing) Is Nothing) Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(scroll, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)

                Idx += 1

            End While
            dr = Nothing
            PropertyNames = Nothing
            Return dt
        End If
    End Function
#End Region

End Class
End Namespace
