Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Static data-access helpers for the p_CoefficientItem table. Every write and read resolves an
''' Enterprise Library Database from a connection-string name, falling back to
''' ConfigManager.ConnectionStringName when that name is null or empty, and builds SQL text with
''' provider-specific parameter names. When no DbTransaction is given, the method closes the
''' command's connection itself. Rows come back as p_CoefficientItem objects through BuildList,
''' while ToListOfObjects and ToDataTable convert between lists and DataTables by reflection.
''' </summary>
Public Class p_CoefficientItemDalc


	''' <summary>
	''' Uses the default connection and no transaction. The generated key is written into a local
	''' and then discarded, so a caller that needs the new CoefficientItemId must use an overload
	''' with the ByRef parameter.
	''' </summary>
	Public Shared Sub Insert(ByVal p_coefficientitem As p_CoefficientItem)

		Dim CoefficientItemId As Integer = 0

		Insert(p_coefficientitem,Nothing, String.Empty, CoefficientItemId)

	End Sub


	''' <summary>
	''' Same as the default insert but against the named connection string; the new key is again
	''' discarded.
	''' </summary>
	Public Shared Sub Insert(ByVal p_coefficientitem As p_CoefficientItem, ByVal connectionStringName As String)

		Dim CoefficientItemId As Integer = 0
		Insert(p_coefficientitem,Nothing, connectionStringName, CoefficientItemId)

	End Sub


	''' <summary>
	''' Default connection, no transaction; the new key is returned through the ByRef argument once
	''' the core insert finishes.
	''' </summary>
	Public Shared Sub Insert(ByVal p_coefficientitem As p_CoefficientItem, ByRef CoefficientItemId As Integer)

		Insert(p_coefficientitem,Nothing, String.Empty, CoefficientItemId)

	End Sub


	Public Shared Sub Insert(ByVal p_coefficientitem As p_CoefficientItem, ByVal connectionStringName As String, ByRef CoefficientItemId As Integer)

		Insert(p_coefficientitem,Nothing, connectionStringName, CoefficientItemId)

	End Sub

	''' <summary>
	''' Runs inside the caller's transaction on the default connection string; the caller keeps
	''' ownership of the transaction and its connection.
	''' </summary>
	Public Shared Sub Insert(ByVal p_coefficientitem As p_CoefficientItem, ByVal transaction As DbTransaction, ByRef CoefficientItemId As Integer)

		Insert(p_coefficientitem, transaction, String.Empty, CoefficientItemId)
	End Sub

	Public Shared Sub Insert(ByVal p_coefficientitem As p_CoefficientItem, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim CoefficientItemId As Integer = 0
		Insert(p_coefficientitem, transaction, connectionStringName, CoefficientItemId)
	End Sub

	Public Shared Sub Insert(ByVal p_coefficientitem As p_CoefficientItem, ByVal transaction As DbTransaction)
		Dim CoefficientItemId As Integer = 0
		Insert(p_coefficientitem, transaction, String.Empty, CoefficientItemId)
	End Sub

	''' <summary>
	''' Core insert that every other Insert overload funnels into. All eleven non-key columns are
	''' always sent, and unset values go as NULL. The statement is batched with "select
	''' scope_identity()", so one ExecuteScalar both inserts the row and returns the SQL Server
	''' identity value produced in this scope, which is converted with CInt into CoefficientItemId.
	''' </summary>
	Public Shared Sub Insert(ByVal p_coefficientitem As p_CoefficientItem,ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CoefficientItemId As Integer)
		Dim db As Database


		' A Nothing or empty name selects the configured default connection string, so passing
		' String.Empty from the overloads means "use the default".
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder()
		
		' The VALUES list below names one parameter per column, in the same order as this column
		' list; adding a column means extending this list, the VALUES list and the parameter
		' bindings together.
		sqlCommand.Append("insert into p_CoefficientItem(")
sqlCommand.Append("[CoefficientHeadId], [Code], [Name], [SeqNo], [Remarks], [ConstantId], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so the same names can be reused
        ' later in AddInParameter and stay matched to the placeholders in the SQL text.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("CoefficientHeadId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Code"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ConstantId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

		sqlCommand.Append(")")

		' The identity select runs in the same batch so that it sees the row just inserted;
		' running it as a separate command would leave it outside this scope.
		sqlCommand.Append(" select scope_identity()")
		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		' val is reused for every parameter, but each If/Else assigns it before its AddInParameter
		' call, so no value leaks from one column into the next.
		Dim val As Object = Nothing


        ' A Nothing property is sent as DBNull.Value so the column is stored as SQL NULL. Integer
        ' fields are sent as-is, so Integer.MinValue is stored as a number here, unlike in Update.
        If p_coefficientitem.CoefficientHeadId IsNot Nothing Then
            val = p_coefficientitem.CoefficientHeadId
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientHeadId"), DbType.Int32, val)
        If p_coefficientitem.Code IsNot Nothing Then
            val = p_coefficientitem.Code
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, val)
        If p_coefficientitem.Name IsNot Nothing Then
            val = p_coefficientitem.Name
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, val)
        If p_coefficientitem.SeqNo IsNot Nothing Then
            val = p_coefficientitem.SeqNo
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, val)
        If p_coefficientitem.Remarks IsNot Nothing Then
            val = p_coefficientitem.Remarks
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, val)
        If p_coefficientitem.ConstantId IsNot Nothing Then
            val = p_coefficientitem.ConstantId
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, val)
        If p_coefficientitem.Status IsNot Nothing Then
            val = p_coefficientitem.Status
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, val)
        If p_coefficientitem.CreatedBy IsNot Nothing Then
            val = p_coefficientitem.CreatedBy
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
        ' For CreatedOn, both Nothing and DateTime.MinValue become NULL. An item whose CreatedOn
        ' was left at the default date therefore inserts NULL rather than that minimum date.
        If p_coefficientitem.CreatedOn IsNot Nothing AndAlso p_coefficientitem.CreatedOn.Value <> DateTime.MinValue Then
            val = p_coefficientitem.CreatedOn
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
        If p_coefficientitem.LastModifiedBy IsNot Nothing Then
            val = p_coefficientitem.LastModifiedBy
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
        ' LastModifiedOn follows the same rule as CreatedOn: Nothing or DateTime.MinValue is
        ' stored as NULL.
        If p_coefficientitem.LastModifiedOn IsNot Nothing AndAlso p_coefficientitem.LastModifiedOn.Value <> DateTime.MinValue Then
            val = p_coefficientitem.LastModifiedOn
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)


        ' With a transaction, the scalar is executed on that transaction's connection; without
        ' one, the command is run on a connection the Database object provides.
        Try
            If transaction Is Nothing Then
                CoefficientItemId = CInt(db.ExecuteScalar(dbCommand))
            Else
                CoefficientItemId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
            Throw ex


        Finally
            ' The connection is closed only when this method owns it. With a caller's transaction
            ' it stays open, because closing it would end the caller's unit of work.
            If transaction Is Nothing Then

                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try

	End Sub

    ''' <summary>
    ''' Updates by primary key (criteria Nothing), with the default connection and no transaction;
    ''' returns the number of rows changed.
    ''' </summary>
    Public Shared Function Update(ByVal p_coefficientitem As p_CoefficientItem) As Integer

        Return Update(p_coefficientitem, Nothing, Nothing, String.Empty)


    End Function
	Public Shared Function Update(ByVal p_coefficientitem As p_CoefficientItem,ByVal transaction As DbTransaction) As Integer

        Return Update(p_coefficientitem, Nothing, transaction, String.Empty)

    End Function
	Public Shared Function Update(ByVal p_coefficientitem As p_CoefficientItem,ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(p_coefficientitem, Nothing, transaction, connectionStringName)


    End Function

    ''' <summary>
    ''' Updates every row matching the given criteria text instead of the item's key.
    ''' </summary>
    Public Shared Function Update(ByVal p_coefficientitem As p_CoefficientItem, ByVal criteria As String) As Integer

        Return Update(p_coefficientitem, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal p_coefficientitem As p_CoefficientItem, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(p_coefficientitem, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Update(ByVal p_coefficientitem As p_CoefficientItem, ByVal criteria As String,ByVal transaction As DbTransaction) As Integer

        Return Update(p_coefficientitem, criteria, transaction, String.Empty)

    End Function

	Public Shared Function Update(ByVal p_coefficientitem As p_CoefficientItem, ByVal criteria As String,ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder()


		If p_coefficientitem.CoefficientHeadId IsNot Nothing Then
			' A comma is written only when an assignment already precedes this one, so the first
			' column present starts the list without a separator.
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CoefficientHeadId = {0}", db.BuildParameterName("CoefficientHeadId"))
		End If
		If p_coefficientitem.Code IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
		End If
		If p_coefficientitem.Name IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
		End If
		If p_coefficientitem.SeqNo IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
		End If
		If p_coefficientitem.Remarks IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
		End If
		If p_coefficientitem.ConstantId IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ConstantId = {0}", db.BuildParameterName("ConstantId"))
		End If
		If p_coefficientitem.Status IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
		End If
		If p_coefficientitem.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		' The SET clause for CreatedOn tests only for Nothing, so DateTime.MinValue still produces
		' an assignment; the binding further down turns it into NULL.
		If p_coefficientitem.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If p_coefficientitem.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If p_coefficientitem.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' When no property is set, 0 is returned without touching the database, which looks the
		' same to the caller as an update that matched no rows.
		If sqlCommand.Length = 0 Then
			Return 0
		End If

		' A Nothing or empty criteria selects key mode. Otherwise the criteria text is appended
		' verbatim as the WHERE clause, CoefficientItemId is neither used nor bound, and any
		' number of rows may be changed.
		If String.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat("  where  CoefficientItemId = {0}", db.BuildParameterName("CoefficientItemId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If

		' The "update ... set" prefix is inserted only after the SET list is complete, which is
		' why the emptiness check above measures just the assignments.
		sqlCommand.Insert(0, "update p_CoefficientItem set ")
		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		' Each binding here is guarded by the same IsNot Nothing test as its SET clause above, so
		' the placeholders in the SQL and the bound parameters stay one-to-one; changing one set
		' of conditions without the other would leave them mismatched.
		If p_coefficientitem.CoefficientHeadId IsNot Nothing Then
			If p_coefficientitem.CoefficientHeadId = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientHeadId"), DbType.Int32, p_coefficientitem.CoefficientHeadId)
			End If
		End If
		' String columns have no NULL sentinel: an empty string is written as an empty string, and
		' Code can only be changed or left alone through this method, never cleared to NULL.
		If p_coefficientitem.Code IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, p_coefficientitem.Code)
		End If
		If p_coefficientitem.Name IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_coefficientitem.Name)
		End If
		If p_coefficientitem.SeqNo IsNot Nothing Then
			If p_coefficientitem.SeqNo = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_coefficientitem.SeqNo)
			End If
		End If
		If p_coefficientitem.Remarks IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_coefficientitem.Remarks)
		End If
		If p_coefficientitem.ConstantId IsNot Nothing Then
			If p_coefficientitem.ConstantId = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, p_coefficientitem.ConstantId)
			End If
		End If
		If p_coefficientitem.Status IsNot Nothing Then
			If p_coefficientitem.Status = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_coefficientitem.Status)
			End If
		End If
		If p_coefficientitem.CreatedBy IsNot Nothing Then
			If p_coefficientitem.CreatedBy = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_coefficientitem.CreatedBy)
			End If
		End If
		' DateTime.MinValue is the NULL sentinel for dates here, matching how Insert treats the
		' same value.
		If p_coefficientitem.CreatedOn IsNot Nothing Then
			If p_coefficientitem.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_coefficientitem.CreatedOn)
			End If
		End If
		If p_coefficientitem.LastModifiedBy IsNot Nothing Then
			If p_coefficientitem.LastModifiedBy = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_coefficientitem.LastModifiedBy)
			End If
		End If
		If p_coefficientitem.LastModifiedOn IsNot Nothing Then
			If p_coefficientitem.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_coefficientitem.LastModifiedOn)
			End If
		End If

		' The key parameter is bound only in key mode, mirroring the WHERE clause chosen above;
		' p_coefficientitem.CoefficientItemId supplies its value.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientItemId"), DbType.Int32, p_coefficientitem.CoefficientItemId)
		End If

		Dim rowsAffected As Integer
		' ExecuteNonQuery returns the count of rows the UPDATE changed, and that count is the
		' method's result.
		Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If

		Catch ex As Exception
			Throw ex

        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If transaction Is Nothing Then

                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try

		Return rowsAffected

	End Function

    ''' <summary>
    ''' Deletes the given item by its CoefficientItemId, using the default connection and no
    ''' transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal p_coefficientitem As p_CoefficientItem) As Integer
        Return Delete(p_coefficientitem, Nothing, Nothing, String.Empty)
    End Function
	Public Shared Function Delete(ByVal p_coefficientitem As p_CoefficientItem, ByVal transaction As DbTransaction) As Integer
        Return Delete(p_coefficientitem, Nothing, transaction, String.Empty)
    End Function
	Public Shared Function Delete(ByVal p_coefficientitem As p_CoefficientItem,  ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(p_coefficientitem, Nothing, transaction, connectionStringName)
    End Function
	''' <summary>
	''' Deletes every row matching the criteria text. No item is passed, so the criteria must be
	''' non-empty; otherwise the key binding in the core Delete reads CoefficientItemId from
	''' Nothing.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
	Public Shared Function Delete(ByVal criteria As String,ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Core delete. In key mode (criteria Nothing or empty) p_coefficientitem must be non-Nothing,
    ''' because its CoefficientItemId is bound as the single parameter. In criteria mode the item is
    ''' ignored and the text becomes the WHERE clause. Returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal p_coefficientitem As p_CoefficientItem, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()


        sqlCommand.AppendFormat("delete from p_CoefficientItem")

        ' Key mode produces "delete from p_CoefficientItem where CoefficientItemId =
        ' @CoefficientItemId" (with the provider's prefix), so at most the one row with that key
        ' is removed.
        If String.IsNullOrEmpty(criteria) Then

            sqlCommand.AppendFormat(" where CoefficientItemId =  {0}", db.BuildParameterName("CoefficientItemId"))

        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The parameter is added under the same condition that put its placeholder into the SQL,
        ' keeping text and parameters in step.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientItemId"), DbType.Int32, p_coefficientitem.CoefficientItemId)
        End If

        Dim rowsAffected As Integer
        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex


        Finally
            ' A caller-supplied transaction keeps its connection open; only a connection this
            ' method owns is closed here.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try


        Return rowsAffected
    End Function


    ''' <summary>
    ''' Builds "select * from p_CoefficientItem", appends " where " plus the criteria text when one
    ''' is given, runs it through a data reader and maps each row with BuildList. With no matching
    ''' rows the result is an empty list rather than Nothing, which RetrieveByKey relies on.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_CoefficientItem)


        Dim db As Database
        Dim sqlCommand As String = "select * from p_CoefficientItem"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand &= " where " & criteria
        End If


        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dataReader As DbDataReader = Nothing

        Try
            ' The reader must stay open while BuildList walks it. The list is fully built before
            ' the Finally block closes the reader, so the returned objects do not depend on it.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

            Dim p_coefficientitemList As List(Of p_CoefficientItem) = BuildList(dataReader)
            Return p_coefficientitemList

        Catch ex As Exception
            Throw ex

        Finally
            ' The IsClosed check avoids closing a reader twice, and the Nothing check covers an
            ' exception thrown before ExecuteReader returned.
            If Not (dataReader Is Nothing) AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try


    End Function


	''' <summary>
	''' Returns every row in the table from the default connection.
	''' </summary>
	Public Shared Function Retrieve() As List(Of p_CoefficientItem)

		Dim p_coefficientitemList As List(Of p_CoefficientItem) = Retrieve(String.Empty, String.Empty)
		Return p_coefficientitemList
	End Function
    ''' <summary>
    ''' Filters with the criteria text on the default connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_CoefficientItem)

        Dim p_coefficientitemList As List(Of p_CoefficientItem) = Retrieve(criteria, String.Empty)
        Return p_coefficientitemList
    End Function

	''' <summary>
	''' Formats the integer key into a criteria string: 42 gives "CoefficientItemId = 42". Returns
	''' the first row found, or Nothing when the list is empty.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal coefficientitemid As Integer, ByVal connectionStringName As String) As p_CoefficientItem

        Dim p_coefficientitemList As List(Of p_CoefficientItem) = Retrieve(String.Format("CoefficientItemId = {0}", coefficientitemid), connectionStringName)
        If p_coefficientitemList.Count = 0 Then
            Return Nothing
        Else
            Return p_coefficientitemList(0)
        End If

    End Function

	Public Shared Function RetrieveByKey(ByVal coefficientitemid As Integer) As p_CoefficientItem

        Dim p_coefficientitem As p_CoefficientItem = RetrieveByKey(coefficientitemid, String.Empty)
        Return p_coefficientitem

    End Function


    ''' <summary>
    ''' Maps each reader row to a new p_CoefficientItem by column name, so column order in the
    ''' result set does not matter. Every column named here must exist in it, though, or the indexer
    ''' throws. DBNull columns are skipped, leaving that property at whatever value a new
    ''' p_CoefficientItem starts with.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_CoefficientItem)
        Try
            Dim p_coefficientitemList As New List(Of p_CoefficientItem)
            Dim p_coefficientitem As p_CoefficientItem

            ' Read advances the forward-only reader one row at a time, and each row yields exactly
            ' one object in result-set order.
            Do While dataReader.Read()

                p_coefficientitem = New p_CoefficientItem()
                ' CInt, CStr and CDate convert the boxed database values to the property types; a
                ' value that cannot convert raises an exception that propagates to the caller.
                If Not IsDBNull(dataReader("CoefficientItemId")) Then
                    p_coefficientitem.CoefficientItemId = CInt(dataReader("CoefficientItemId"))
                End If
                If Not IsDBNull(dataReader("CoefficientHeadId")) Then
                    p_coefficientitem.CoefficientHeadId = CInt(dataReader("CoefficientHeadId"))
                End If
                If Not IsDBNull(dataReader("Code")) Then
                    p_coefficientitem.Code = CStr(dataReader("Code"))
                End If
                If Not IsDBNull(dataReader("Name")) Then
                    p_coefficientitem.Name = CStr(dataReader("Name"))
                End If
                If Not IsDBNull(dataReader("SeqNo")) Then
                    p_coefficientitem.SeqNo = CInt(dataReader("SeqNo"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    p_coefficientitem.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("ConstantId")) Then
                    p_coefficientitem.ConstantId = CInt(dataReader("ConstantId"))
                End If
                If Not IsDBNull(dataReader("Status")) Then
                    p_coefficientitem.Status = CInt(dataReader("Status"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_coefficientitem.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    p_coefficientitem.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_coefficientitem.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_coefficientitem.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                p_coefficientitemList.Add(p_coefficientitem)

            Loop


            Return p_coefficientitemList


        Catch ex As Exception
            Throw ex


        Finally


        End Try
    End Function

	''' <summary>
	''' Builds the list of objects from the passed datatable
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_CoefficientItem)
		' Unlike Retrieve, this returns Nothing, not an empty list, for a table with zero rows.
		' Every public property of p_CoefficientItem needs a same-named column in dt, because the
		' row is indexed by property name. Each value is assigned as stored, so column types must
		' be assignable to the property types.
		Dim p_coefficientitemList As List(Of p_CoefficientItem)


		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			p_coefficientitemList = New List(Of p_CoefficientItem)
		End If
		' This first instance serves only to obtain the property list and is replaced by a fresh
		' object for each row.
		Dim p_coefficientitem As New p_CoefficientItem
		' The property array is fetched once and reused for every row instead of reflecting per
		' row.
		Dim properties() As System.Reflection.PropertyInfo = p_coefficientitem.GetType().GetProperties()
		For i As Integer = 0 To dt.Rows.Count - 1
			Dim dr As DataRow = dt.Rows(i)
			p_coefficientitem = New p_CoefficientItem()
			'Build all the propertied based on the names of datatable columns
			For Each pi As System.Reflection.PropertyInfo In properties

				' DBNull cells become Nothing, so nullable properties end up unset rather than
				' holding DBNull.
				If dr(pi.Name) Is DBNull.Value Then
					pi.SetValue(p_coefficientitem, Nothing, Nothing)
				Else
					pi.SetValue(p_coefficientitem, dr(pi.Name), Nothing)
				End If
			Next
			p_coefficientitemList.Add(p_coefficientitem)
		Next
		p_coefficientitem = Nothing
		properties = Nothing
		Return p_coefficientitemList

	End Function

	''' <summary>
	''' Builds the datatable based on the passed list of objects 
	''' </summary>
	Public Shared Function ToDataTable(ByVal p_coefficientitemList As List(Of p_CoefficientItem)) As DataTable

		' An empty list yields Nothing instead of an empty DataTable.
		If p_coefficientitemList.Count = 0 Then
			Return Nothing
		End If
		' The column schema is taken from the first element's runtime type and applied to every
		' row.
		Dim properties() As System.Reflection.PropertyInfo = p_coefficientitemList(0).GetType().GetProperties()
		Dim dt As New DataTable()
		Dim dr As DataRow
		For i As Integer = 0 To properties.Length - 1
			Dim pi As System.Reflection.PropertyInfo = properties(i)
			' DataColumn cannot take a Nullable(Of T) type, so the underlying type name is cut out
			' of the generic type's string form. "System.Nullable`1[System.Int32]" becomes
			' "[System.Int32]" from the first "[", then "System.Int32" once the brackets are
			' removed. That name is resolved with Type.GetType(name, False, True), which does not
			' throw and ignores case.
			If pi.PropertyType.IsGenericType = True Then
				dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
		Next
		For i As Integer = 0 To p_coefficientitemList.Count - 1
			Dim p_coefficientitem As p_CoefficientItem = p_coefficientitemList(i)
			dr = dt.NewRow()
			' Each row is filled property by property, using the same names as the columns created
			' above.
			For Each pi As System.Reflection.PropertyInfo In properties

				' Nothing property values are stored as DBNull.Value, the DataTable convention for
				' a missing cell.
				If pi.GetValue(p_coefficientitem, Nothing) Is Nothing Then
					dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(p_coefficientitem, Nothing)
				End If
			Next
			' Rows are appended in list order, so row i of the table corresponds to element i of
			' the list.
			dt.Rows.Add(dr)
		Next
		dr = Nothing
		properties = Nothing
		Return dt

	End Function


End Class
End Namespace
