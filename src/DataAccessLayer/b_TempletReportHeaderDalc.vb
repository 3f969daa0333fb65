Imports System
Imports System.Data
Imports System.Text
Imports System.Data.Common
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model


Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the b_TempletReportHeader table as b_TempletReportHeader objects
''' through Enterprise Library's Database, and converts lists of them to and from DataTables by
''' reflection. Each Insert, Update and Delete overload forwards to one full overload that takes an
''' optional criteria string, an optional DbTransaction and an optional connection string name. An
''' empty name falls back to ConfigManager.ConnectionStringName. Writes run on the caller's
''' transaction when one is given; otherwise they use a connection of their own that is closed
''' afterwards. Retrieve turns the criteria into a raw where clause and maps the rows through
''' BuildList, which RetrieveByKey also relies on.
''' </summary>
Public Class b_TempletReportHeaderDalc

    ''' <summary>
    ''' The new identity goes into a local and is discarded. Callers that need it use an overload
    ''' with a ByRef TempletReportHeaderId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetreportheader As b_TempletReportHeader)
        Dim TempletReportHeaderId As Integer = 0
        Insert(b_templetreportheader, Nothing, String.Empty, TempletReportHeaderId)
    End Sub

    Public Shared Sub Insert(ByVal b_templetreportheader As b_TempletReportHeader, ByVal connectionStringName As String)
        Dim TempletReportHeaderId As Integer = 0
        Insert(b_templetreportheader, Nothing, connectionStringName, TempletReportHeaderId)
    End Sub

    ''' <summary>
    ''' Uses the default connection string and writes the database-assigned identity back through
    ''' TempletReportHeaderId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetreportheader As b_TempletReportHeader, ByRef TempletReportHeaderId As Integer)
        Insert(b_templetreportheader, Nothing, String.Empty, TempletReportHeaderId)
    End Sub

    Public Shared Sub Insert(ByVal b_templetreportheader As b_TempletReportHeader, ByVal connectionStringName As String, ByRef TempletReportHeaderId As Integer)
        Insert(b_templetreportheader, Nothing, connectionStringName, TempletReportHeaderId)
    End Sub

    ''' <summary>
    ''' Runs on the caller's transaction with the default connection string and reports the new
    ''' identity.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetreportheader As b_TempletReportHeader, ByVal transaction As DbTransaction, ByRef TempletReportHeaderId As Integer)
        Insert(b_templetreportheader, transaction, String.Empty, TempletReportHeaderId)
    End Sub


    Public Shared Sub Insert(ByVal b_templetreportheader As b_TempletReportHeader, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim TempletReportHeaderId As Integer = 0
        Insert(b_templetreportheader, transaction, connectionStringName, TempletReportHeaderId)
    End Sub

    Public Shared Sub Insert(ByVal b_templetreportheader As b_TempletReportHeader, ByVal transaction As DbTransaction)
        Dim TempletReportHeaderId As Integer = 0
        Insert(b_templetreportheader, transaction, String.Empty, TempletReportHeaderId)
    End Sub

    ''' <summary>
    ''' Builds a parameterised insert of the eight non-key columns followed by select
    ''' scope_identity(). One round trip writes the row and returns the identity the database
    ''' assigned, which is copied into the ByRef TempletReportHeaderId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetreportheader As b_TempletReportHeader, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TempletReportHeaderId As Integer)
        Dim database As Database
        ' An empty or Nothing name selects the configured default connection string. The same rule
        ' recurs in Update, Delete and Retrieve.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sql As New StringBuilder
        Dim parameterValue As Object
        sql.Append("insert into b_TempletReportHeader(")
        sql.Append("[HeaderName], [TempletReportId], [PrintOrder], [Allign], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        ' Placeholder names come from BuildParameterName so they match the names later given to
        ' AddInParameter, for example @HeaderName on SQL Server. Every placeholder needs a
        ' parameter of the same name or the statement fails.
        sql.AppendFormat("{0}", database.BuildParameterName("HeaderName"))
        sql.AppendFormat(", {0}", database.BuildParameterName("TempletReportId"))
        sql.AppendFormat(", {0}", database.BuildParameterName("PrintOrder"))
        sql.AppendFormat(", {0}", database.BuildParameterName("Allign"))
        sql.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        ' scope_identity() returns the identity generated in this batch's own scope, so identities
        ' created by triggers in other tables do not change the value read back.
        sql.Append(" select scope_identity()")

        dbCommand = database.GetSqlStringCommand(sql.ToString)
        ' A Nothing string or an unset nullable is sent as DBNull, so the column is stored as
        ' NULL. Integer values, Integer.MinValue included, are sent as they are.
        If (b_templetreportheader.HeaderName IsNot Nothing) Then
            parameterValue = b_templetreportheader.HeaderName
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("HeaderName"), DbType.String, parameterValue)
        If (b_templetreportheader.TempletReportId.HasValue) Then
            parameterValue = b_templetreportheader.TempletReportId
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("TempletReportId"), DbType.Int32, parameterValue)
        If (b_templetreportheader.PrintOrder.HasValue) Then
            parameterValue = b_templetreportheader.PrintOrder
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("PrintOrder"), DbType.Int32, parameterValue)
        If (b_templetreportheader.Allign.HasValue) Then
            parameterValue = b_templetreportheader.Allign
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Allign"), DbType.Int32, parameterValue)
        If (b_templetreportheader.CreatedBy.HasValue) Then
            parameterValue = b_templetreportheader.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
        ' DateTime.MinValue is treated the same as no value. For example, CreatedOn =
        ' DateTime.MinValue inserts NULL rather than the minimum date.
        If (b_templetreportheader.CreatedOn.HasValue AndAlso b_templetreportheader.CreatedOn.Value <> DateTime.MinValue) Then
            parameterValue = b_templetreportheader.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
        If (b_templetreportheader.LastModifiedBy.HasValue) Then
            parameterValue = b_templetreportheader.LastModifiedBy
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
        If (b_templetreportheader.LastModifiedOn.HasValue AndAlso b_templetreportheader.LastModifiedOn.Value <> DateTime.MinValue) Then
            parameterValue = b_templetreportheader.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
        Try
            If (transaction Is Nothing) Then
                ' ExecuteScalar returns the first column of the first result, here the
                ' scope_identity() value, which VB converts to Integer on assignment. For example,
                ' a new row numbered 42 sets TempletReportHeaderId to 42.
                TempletReportHeaderId = database.ExecuteScalar(dbCommand)
            Else
                TempletReportHeaderId = database.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this method opened is closed here. With a transaction, the
            ' connection belongs to the caller and must stay open for later commands and the
            ' commit.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub


    ''' <summary>
    ''' With no criteria, the full overload matches the row by the object's TempletReportHeaderId.
    ''' </summary>
    Public Shared Function Update(ByVal b_templetreportheader As b_TempletReportHeader) As Integer
        Return Update(b_templetreportheader, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_templetreportheader As b_TempletReportHeader, ByVal transaction As DbTransaction) As Integer
        Return Update(b_templetreportheader, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_templetreportheader As b_TempletReportHeader, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_templetreportheader, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' The criteria text replaces the key match, so one call can give any number of rows the same
    ''' values.
    ''' </summary>
    Public Shared Function Update(ByVal b_templetreportheader As b_TempletReportHeader, ByVal criteria As String) As Integer
        Return Update(b_templetreportheader, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_templetreportheader As b_TempletReportHeader, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_templetreportheader, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Update(ByVal b_templetreportheader As b_TempletReportHeader, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_templetreportheader, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Returns the number of rows changed, or 0 without running a command when no property has a
    ''' value. Only properties that are not Nothing enter the set clause, so a partly filled object
    ''' updates just those columns and leaves the rest untouched.
    ''' </summary>
    Public Shared Function Update(ByVal b_templetreportheader As b_TempletReportHeader, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sql As New StringBuilder
        ' Each branch adds ", " only after an earlier assignment. For example, with HeaderName and
        ' PrintOrder = 3 set and the rest Nothing, the final text is "update b_TempletReportHeader
        ' set HeaderName = @HeaderName, PrintOrder = @PrintOrder  where TempletReportHeaderId =
        ' @TempletReportHeaderId".
        If (b_templetreportheader.HeaderName IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("HeaderName = {0}", database.BuildParameterName("HeaderName"))

        End If
        If (b_templetreportheader.TempletReportId IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("TempletReportId = {0}", database.BuildParameterName("TempletReportId"))

        End If
        If (b_templetreportheader.PrintOrder IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("PrintOrder = {0}", database.BuildParameterName("PrintOrder"))

        End If
        If (b_templetreportheader.Allign IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Allign = {0}", database.BuildParameterName("Allign"))

        End If
        If (b_templetreportheader.CreatedBy IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))

        End If
        If (b_templetreportheader.CreatedOn IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))

        End If
        If (b_templetreportheader.LastModifiedBy IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))

        End If
        If (b_templetreportheader.LastModifiedOn IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))

        End If

        ' With nothing to set, the statement would have an empty set list, so the method returns 0
        ' before any command is created.
        If sql.Length = 0 Then
            Return 0
        End If

        ' Criteria is appended as literal SQL text, and no TempletReportHeaderId parameter is
        ' bound for it. Without criteria, the object's key selects the row.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  TempletReportHeaderId = {0}", database.BuildParameterName("TempletReportHeaderId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is added only after the empty check, so the sql.Length test and the separator
        ' checks above measure just the set list.
        sql.Insert(0, "update b_TempletReportHeader set ")
        dbCommand = database.GetSqlStringCommand(sql.ToString)
        ' Parameters are added under the same conditions as the placeholders above, so the two
        ' blocks must change together. A HeaderName of Nothing is skipped rather than cleared, so
        ' this method cannot set HeaderName to NULL; an empty string is written as empty text.
        If (b_templetreportheader.HeaderName IsNot Nothing) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("HeaderName"), DbType.String, b_templetreportheader.HeaderName)

        End If
        If (b_templetreportheader.TempletReportId IsNot Nothing) Then
            ' Integer.MinValue marks a column to clear: it stays in the set clause but receives
            ' NULL. For example, TempletReportId = Integer.MinValue sets the column to NULL, while
            ' Nothing leaves it unchanged.
            If b_templetreportheader.TempletReportId = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("TempletReportId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("TempletReportId"), DbType.Int32, b_templetreportheader.TempletReportId)
            End If


        End If
        If (b_templetreportheader.PrintOrder IsNot Nothing) Then
            If b_templetreportheader.PrintOrder = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("PrintOrder"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("PrintOrder"), DbType.Int32, b_templetreportheader.PrintOrder)
            End If


        End If
        If (b_templetreportheader.Allign IsNot Nothing) Then
            If b_templetreportheader.Allign = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Allign"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("Allign"), DbType.Int32, b_templetreportheader.Allign)
            End If


        End If
        If (b_templetreportheader.CreatedBy IsNot Nothing) Then
            If b_templetreportheader.CreatedBy = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, b_templetreportheader.CreatedBy)
            End If


        End If
        If (b_templetreportheader.CreatedOn IsNot Nothing) Then
            ' DateTime.MinValue plays the same role for the date columns and writes NULL.
            If b_templetreportheader.CreatedOn = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, b_templetreportheader.CreatedOn)
            End If


        End If
        If (b_templetreportheader.LastModifiedBy IsNot Nothing) Then
            If b_templetreportheader.LastModifiedBy = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, b_templetreportheader.LastModifiedBy)
            End If


        End If
        If (b_templetreportheader.LastModifiedOn IsNot Nothing) Then
            If b_templetreportheader.LastModifiedOn = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_templetreportheader.LastModifiedOn)
            End If


        End If
        ' Bound only for the key-based form, matching the where clause chosen above.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("TempletReportHeaderId"), DbType.Int32, b_templetreportheader.TempletReportHeaderId)
        End If
        Try
            If (transaction Is Nothing) Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deletes the rows whose TempletReportHeaderId equals the object's key, using the default
    ''' connection and no transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal b_templetreportheader As b_TempletReportHeader) As Integer
        Return Delete(b_templetreportheader, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_templetreportheader As b_TempletReportHeader, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_templetreportheader, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_templetreportheader As b_TempletReportHeader, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_templetreportheader, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These criteria overloads pass no object, so criteria must be non-empty. With empty criteria,
    ''' the full overload would read the key from Nothing.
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
    ''' Returns the number of rows removed. Criteria, when given, becomes the where clause verbatim
    ''' and may match many rows. Otherwise the object's TempletReportHeaderId is bound as a
    ''' parameter, and the object must not be Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal b_templetreportheader As b_TempletReportHeader, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sql As New StringBuilder
        sql.AppendFormat("delete from b_TempletReportHeader")
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where TempletReportHeaderId =  {0}", database.BuildParameterName("TempletReportHeaderId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If
        Dim dbCommand As DbCommand
        dbCommand = database.GetSqlStringCommand(sql.ToString)
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("TempletReportHeaderId"), DbType.Int32, b_templetreportheader.TempletReportHeaderId)
        End If
        Try
            If (transaction Is Nothing) Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row when criteria is empty, otherwise the rows matching the raw where text.
    ''' The list is empty, not Nothing, when no row matches.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_TempletReportHeader)
        Dim sql As String = "select * from b_TempletReportHeader"
        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " + criteria
        End If
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the reader to the end before the Finally block closes it, so the
            ' returned list holds no link to the reader or its connection. Closing in Finally also
            ' runs when mapping throws.
            dataReader = database.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of b_TempletReportHeader)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Uses the default connection string.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_TempletReportHeader)
        Return Retrieve(criteria, String.Empty)
    End Function

	''' <summary>
	''' The integer key is formatted into the where text: 7 gives "select * from
	''' b_TempletReportHeader where TempletReportHeaderId = 7". The first matching row is returned,
	''' or Nothing when none matches.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal templetreportheaderid As Integer, ByVal connectionStringName as String) As b_TempletReportHeader
		Dim b_templetreportheaders As List(Of b_TempletReportHeader) = Retrieve(String.Format("TempletReportHeaderId = {0}", templetreportheaderid), connectionStringName)
		If b_templetreportheaders.Count = 0 Then
			Return Nothing
		Else
			Return b_templetreportheaders(0)
		End If
	End Function
	Public Shared Function RetrieveByKey(ByVal templetreportheaderid As Integer) as b_TempletReportHeader
		Return RetrieveByKey(templetreportheaderid, String.Empty)
	End Function

    ''' <summary>
    ''' Maps each remaining reader row to a new b_TempletReportHeader by column name, so all nine
    ''' named columns must exist in the result. A DBNull column leaves the property as a new object
    ''' has it. Other values are converted to the property's type by VB's late-bound assignment.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_TempletReportHeader)
	Dim b_templetreportheaders As List(Of b_TempletReportHeader) = New List(Of b_TempletReportHeader)
	Dim b_templetreportheader As b_TempletReportHeader
        While dataReader.Read()

	b_templetreportheader = New b_TempletReportHeader
	If Not IsDBNull(dataReader("TempletReportHeaderId")) Then
		b_templetreportheader.TempletReportHeaderId = dataReader("TempletReportHeaderId")	
	End If
 	If Not IsDBNull(dataReader("HeaderName")) Then
		b_templetreportheader.HeaderName = dataReader("HeaderName")	
	End If
 	If Not IsDBNull(dataReader("TempletReportId")) Then
		b_templetreportheader.TempletReportId = dataReader("TempletReportId")	
	End If
 	If Not IsDBNull(dataReader("PrintOrder")) Then
		b_templetreportheader.PrintOrder = dataReader("PrintOrder")	
	End If
 	If Not IsDBNull(dataReader("Allign")) Then
		b_templetreportheader.Allign = dataReader("Allign")	
	End If
 	If Not IsDBNull(dataReader("CreatedBy")) Then
		b_templetreportheader.CreatedBy = dataReader("CreatedBy")	
	End If
 	If Not IsDBNull(dataReader("CreatedOn")) Then
		b_templetreportheader.CreatedOn = dataReader("CreatedOn")	
	End If
 	If Not IsDBNull(dataReader("LastModifiedBy")) Then
		b_templetreportheader.LastModifiedBy = dataReader("LastModifiedBy")	
	End If
 	If Not IsDBNull(dataReader("LastModifiedOn")) Then
		b_templetreportheader.LastModifiedOn = dataReader("LastModifiedOn")	
	End If


	b_templetreportheaders.Add(b_templetreportheader)
        End While
        Return b_templetreportheaders
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, for a table with no rows. Every public property is
    ''' filled from the column of the same name, so the table needs a column for each property;
    ''' DBNull becomes Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_TempletReportHeader)
	Dim b_templetreportheader As b_TempletReportHeader
        Dim b_templetreportheaderList As List(Of b_TempletReportHeader)
        Dim dr As DataRow
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            b_templetreportheaderList = New List(Of b_TempletReportHeader)
        End If
        b_templetreportheader = New b_TempletReportHeader
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim b_templetreportheaderProperties() As System.Reflection.PropertyInfo = b_templetreportheader.GetType.GetProperties()
        Dim c As Integer = 0
        While c < dt.Rows.Count
            dr = dt.Rows(c)
            b_templetreportheader = New b_TempletReportHeader()
            For Each pi As System.Reflection.PropertyInfo In b_templetreportheaderProperties
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(b_templetreportheader, Nothing, Nothing)
                Else
                    ' SetValue receives the column value unchanged, so each column's type must be
                    ' assignable to its property. For example, an Int32 column fits an Integer?
                    ' property.
                    pi.SetValue(b_templetreportheader, dr(pi.Name), Nothing)
                End If
            Next
            b_templetreportheaderList.Add(b_templetreportheader)
            c = c + 1
        End While
        b_templetreportheader = Nothing
        b_templetreportheaderProperties = Nothing
        Return b_templetreportheaderList
    End Function

    ''' <summary>
    ''' Returns Nothing for an empty list. Otherwise it builds one column per public property of the
    ''' first item's runtime type and one row per item, storing Nothing as DBNull.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_templetreportheaderList As List(Of b_TempletReportHeader)) As DataTable
        If b_templetreportheaderList.Count = 0 Then
            Return Nothing
        End If
        Dim b_templetreportheaderProperties() As System.Reflection.PropertyInfo = b_templetreportheaderList(0).GetType.GetProperties()
        Dim dt As New DataTable
        dim count as Integer = 0
        While count < b_templetreportheaderProperties.Length
            Dim b_templetreportheaderProperty As System.Reflection.PropertyInfo = b_templetreportheaderProperties(count)
            ' DataColumn does not accept Nullable types, so the underlying type name is cut from
            ' the generic type's text. "System.Nullable`1[System.Int32]" becomes "[System.Int32]"
            ' after Substring, then "System.Int32" once the brackets are removed. Type.GetType
            ' then resolves it without throwing and ignoring case.
            If b_templetreportheaderProperty.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(b_templetreportheaderProperty.Name, Type.GetType(b_templetreportheaderProperty.PropertyType.ToString.Substring(b_templetreportheaderProperty.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(b_templetreportheaderProperty.Name, b_templetreportheaderProperty.PropertyType))
            End If
        count = count + 1
        End While

        Dim b_templetreportheader As b_TempletReportHeader
        Dim dr As DataRow
        count = 0
        ' Every item is read with the first item's property list, so all items must expose those
        ' properties.
        While count < b_templetreportheaderList.Count
            b_templetreportheader = b_templetreportheaderList(count)
            dr = dt.NewRow
            For Each pi As System.Reflection.PropertyInfo In b_templetreportheaderProperties
                If pi.GetValue(b_templetreportheader, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(b_templetreportheader, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            count = count + 1
        End While
        b_templetreportheader = Nothing
        dr = Nothing
        b_templetreportheaderProperties = Nothing
        Return dt
    End Function

End Class
End Namespace
