Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Every member is Shared, so the class holds no state between calls. Each group of public
''' overloads fills in defaults and forwards to one worker method per operation. A worker resolves
''' the database, builds SQL text with named parameters, runs it, and closes the connection itself
''' when no transaction is passed. The last two methods convert between entity lists and DataTables
''' by matching property names through reflection.
''' </summary>
Public Class k_LockerEntryDalc

#Region "Insert Method..."
	''' <summary>
	''' Insert Method takes only one parameter that is k_LockerEntry
	''' <example>The following code example shows how to use Insert method of k_LockerEntryDalc
	''' <code> 
	''' Private Sub InsertTest()
	'''    Dim k_lockerentry As New k_LockerEntry()
	'''    Insert(k_lockerentry)
	''' End Sub
	''' </code>
	''' </example>
	''' </summary>
	''' <param name="k_lockerentry">k_LockerEntry object which need to be inserted</param>
	Public Shared Sub Insert(ByVal k_lockerentry As k_LockerEntry)
		Dim LockerEntryId As Integer = 0
		' The worker fills LockerEntryId with the new key, but this overload drops it because it
		' has no ByRef output. Callers that need the key must use an overload that takes
		' LockerEntryId.
		Insert(k_lockerentry, Nothing, String.Empty, LockerEntryId)
	End Sub
    Public Shared Sub Insert(ByVal k_lockerentry As k_LockerEntry, ByVal connectionStringName As String)
        Dim LockerEntryId As Integer = 0
        Insert(k_lockerentry, Nothing, connectionStringName, LockerEntryId)
    End Sub
    ''' <summary>
    ''' Passing Nothing as the transaction and an empty connection string name means the insert runs
    ''' on its own connection from the default ConfigManager connection string, outside any
    ''' transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerentry As k_LockerEntry, ByRef LockerEntryId As Integer)
        Insert(k_lockerentry, Nothing, String.Empty, LockerEntryId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockerentry As k_LockerEntry, ByVal connectionStringName As String, ByRef LockerEntryId As Integer)
        Insert(k_lockerentry, Nothing, connectionStringName, LockerEntryId)
    End Sub
    Public Shared Sub Insert(ByVal k_lockerentry As k_LockerEntry, ByVal transaction As DbTransaction, ByRef LockerEntryId As Integer)
        Insert(k_lockerentry, transaction, String.Empty, LockerEntryId)
    End Sub

    ''' <summary>
    ''' The generated key is discarded here as well. The transaction and connection string name are
    ''' passed through unchanged.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerentry As k_LockerEntry, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim LockerEntryId As Integer = 0
        Insert(k_lockerentry, transaction, connectionStringName, LockerEntryId)
    End Sub

	'''<Summary>
	'''Insert method has three parameter that is k_LockerEntry, DbTransaction and connectionStringName
	'''</Summary>
	'''<Example>
	'''The following example shows how Insert Method work with DbTransaction.
	'''<Code>
	'''Public Sub InsertTransaction()
	'''    Dim connectionStringName As String = "EMS_BANKDatabase"
	'''    Dim k_lockerentry As New k_LockerEntry()
	'''    Dim transaction As DbTransaction
	'''    Insert(k_lockerentry, transaction, connectionStringName)
	'''End Sub
	'''</Code>
	'''</Example>
	'''<param name="k_lockerentry">k_LockerEntry object which need to be inserted</param>
	'''<param name="transaction">A DbTransaction object</param>
	'''<param name="connectionStringName">
	''' A Connection string name used in application confiq file 
	'''</param>

	Public Shared Sub Insert(ByVal k_lockerentry As k_LockerEntry, ByVal transaction As DbTransaction)
		Dim LockerEntryId As Integer = 0
		Insert(k_lockerentry, transaction, String.Empty, LockerEntryId)
	End Sub

    ''' <summary>
    ''' This is the worker that every Insert overload reaches. It writes all twelve data columns and
    ''' returns the key through LockerEntryId. The entity's own LockerEntryId is never read, so the
    ''' database alone assigns the key.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerentry As k_LockerEntry, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LockerEntryId As Integer)
        Dim db As Database
        ' Both Nothing and "" fall back to ConfigManager.ConnectionStringName, so an explicit name
        ' only matters when it is non-empty. Every worker in this class resolves the database the
        ' same way.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim params As Object
        Dim sqlCommand As New StringBuilder()


        ' The column list and the parameter list must stay in the same order and have the same
        ' count. Adding a column means adding it to both, and also adding a matching
        ' AddInParameter call below.
        sqlCommand.Append("insert into k_LockerEntry(")
        sqlCommand.Append("[orgElementId], [LockerTypeId], [LockerNumber], [NumberOfKey], [KeyNumber], [Fees], [Location], [StatusOfLocker], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so on SQL Server "orgElementId"
        ' becomes "@orgElementId". The same call is used when adding the parameter, so the name in
        ' the SQL text and the parameter name always agree.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("orgElementId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LockerTypeId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LockerNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("NumberOfKey"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("KeyNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Fees"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Location"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("StatusOfLocker"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Appending select scope_identity() to the same batch makes ExecuteScalar return the
        ' identity value that this insert generated. Without it, ExecuteScalar would have no
        ' result row to convert into LockerEntryId.
        sqlCommand.Append(" select scope_identity()")

        ' The command is created from the finished text. Parameters are added afterwards and are
        ' bound by name, not by position.
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Each property that is Nothing is sent as DBNull.Value, so the column is stored as NULL
        ' rather than failing the insert. The params variable is reused for every column, so each
        ' block must assign it before its AddInParameter call.
        If k_lockerentry.orgElementId IsNot Nothing Then
            params = k_lockerentry.orgElementId
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("orgElementId"), DbType.Int32, params)

        If k_lockerentry.LockerTypeId IsNot Nothing Then
            params = k_lockerentry.LockerTypeId
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LockerTypeId"), DbType.Int32, params)

        If k_lockerentry.LockerNumber IsNot Nothing Then
            params = k_lockerentry.LockerNumber
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LockerNumber"), DbType.String, params)

        If k_lockerentry.NumberOfKey IsNot Nothing Then
            params = k_lockerentry.NumberOfKey
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("NumberOfKey"), DbType.Int32, params)

        If k_lockerentry.KeyNumber IsNot Nothing Then
            params = k_lockerentry.KeyNumber
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("KeyNumber"), DbType.String, params)

        If k_lockerentry.Fees IsNot Nothing Then
            params = k_lockerentry.Fees
        Else
            params = DBNull.Value
        End If

        ' Fees is sent as DbType.Decimal, so the property value must convert to Decimal.
        ' DbType.Int32 is the type used for the id and key-count columns.
        db.AddInParameter(dbCommand, db.BuildParameterName("Fees"), DbType.Decimal, params)

        If k_lockerentry.Location IsNot Nothing Then
            params = k_lockerentry.Location
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("Location"), DbType.String, params)

        If k_lockerentry.StatusOfLocker IsNot Nothing Then
            params = k_lockerentry.StatusOfLocker
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("StatusOfLocker"), DbType.Boolean, params)

        If k_lockerentry.CreatedBy IsNot Nothing Then
            params = k_lockerentry.CreatedBy
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, params)

        ' Dates get one extra check. A CreatedOn holding DateTime.MinValue is also stored as NULL,
        ' because that value is treated as "not set". For example, a new entity whose date was
        ' never assigned writes NULL instead of 0001-01-01.
        If k_lockerentry.CreatedOn IsNot Nothing AndAlso k_lockerentry.CreatedOn.Value <> DateTime.MinValue Then
            params = k_lockerentry.CreatedOn
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, params)

        If k_lockerentry.LastModifyBy IsNot Nothing Then
            params = k_lockerentry.LastModifyBy
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, params)

        ' LastModifiedOn follows the same rule: Nothing or DateTime.MinValue becomes NULL.
        If k_lockerentry.LastModifiedOn IsNot Nothing AndAlso k_lockerentry.LastModifiedOn.Value <> DateTime.MinValue Then
            params = k_lockerentry.LastModifiedOn
        Else
            params = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, params)

        ' CInt converts the numeric result of scope_identity() to the Integer key. With a
        ' transaction, the command runs on the transaction's connection, so the insert commits or
        ' rolls back together with the caller's other work.
        Try
            If transaction Is Nothing Then
                LockerEntryId = CInt(db.ExecuteScalar(dbCommand))
            Else
                LockerEntryId = CInt(db.ExecuteScalar(dbCommand, transaction))

            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is only closed when this method opened it. With a transaction, the
            ' caller owns the connection and must keep it open until commit or rollback.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Method ..."
	''' <summary> Update Method which take k_LockerEntry object </summary>
	''' <param name="k_lockerentry">k_LockerEntry</param>
	Public Shared Function Update(ByVal k_lockerentry As k_LockerEntry) As Integer
		' Update with no criteria matches the row by the entity's LockerEntryId. The return value
		' is the number of rows affected.
		Return Update(k_lockerentry, Nothing, Nothing, String.Empty)
	End Function

	'''<Summary>
	'''Update method take tree parameter k_LockerEntry DbTransaction and connectionstringname
	'''</Summary>
	'''<Example>
	'''The following example shows how Update Method work with DbTransaction.
	'''<Code>
	'''Public Sub UpdateTransaction()
	'''    Dim connectionStringName As String = "EMS_BANKDatabase"
	'''    Dim transaction As DbTransaction
	'''    Dim k_lockerentry As new k_LockerEntry()
	'''    Update(k_lockerentry,transaction, connectionStringName)
	'''        
	'''End Sub'''</Code>
	'''</Example>
	'''<param name="k_lockerentry">k_LockerEntryobject which need to be Updated </param>
	'''<param name="transaction">A DbTransaction object </param>
	'''<param name="connectionStringName">A Connection string name used in application confiq file</param>
	Public Shared Function Update(ByVal k_lockerentry As k_LockerEntry, ByVal transaction As DbTransaction) As Integer
		' These overloads leave criteria as Nothing, so the update is always keyed on
		' k_lockerentry.LockerEntryId.
		Return Update(k_lockerentry, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Update(ByVal k_lockerentry As k_LockerEntry, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(k_lockerentry, Nothing, transaction, connectionStringName)
	End Function

	'''<Summary>
	'''Update method take two parameter k_LockerEntry and where criteria
	'''Criteria is a string parameter which will be added in where clause
	'''of Update Query which allow user to generate Query based on criteria
	'''</Summary>
	'''<Example>
	'''The Following example shows how Update Method work with criteria
	'''<Code>
	'''Public Sub UpdateWithCriteria()
	'''    'declare criteria with Linq Expression
	'''    'pass criteria in Update Method
	'''    Dim criteria As String
	'''    criteria = " OrgElementId > 5"
	'''    Dim k_lockerentry As new k_LockerEntry()
	'''    Update(k_lockerentry, criteria)
	'''End Sub
	'''</Code>
	'''</Example>
	'''<param name="k_lockerentry">An User object is used for Update</param>
	'''<param name="criteria">An Sql Criteria, Create based on Linq Expression</param>
	Public Shared Function Update(ByVal k_lockerentry As k_LockerEntry, ByVal criteria As String) As Integer
		' A non-empty criteria replaces the key match entirely. The text is placed after "where"
		' as written, so one call can change many rows.
		Return Update(k_lockerentry, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Update(ByVal k_lockerentry As k_LockerEntry, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(k_lockerentry, criteria, Nothing, connectionStringName)
	End Function

	'''<Summary>
	'''Update Method take three parameter entity object for Update( class ) and Sql criteria , transaction
	'''it allow user to Update records based on criteria with transaction
	'''</Summary>
	'''<Example>
	'''The following code example shows how Update perform without connectionStringName
	'''that not require for Update record with transaction
	'''<Code>
	'''Public Sub UpdateWithTransaction()
	'''    'declare Criteria Expression 
	'''    'pass parameters value in Update Method
	'''    'Note pass same no. of paramter as stored Procedure 
	'''    Dim transaction As DbTransaction
	'''    Dim criteria As String
	'''    criteria = " OrgELementId > 5"
	'''    Dim k_lockerentry As New k_LockerEntry()
	'''    Update(k_lockerentry, criteria, transaction)
	'''End Su
	'''</Code>
	'''</Example>
	'''<param name="k_lockerentry">An User object is used for Update </param>
	'''<param name="criteria">An Sql Criteria, Create based on Linq Expression</param>
	'''<param name="transaction">A DbTransaction object</param>
	Public Shared Function Update(ByVal k_lockerentry As k_LockerEntry, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(k_lockerentry, criteria, transaction, String.Empty)
	End Function


	''' <summary>
	''' This is a partial update. Only properties that are not Nothing appear in the SET list, so a
	''' property left as Nothing keeps its current database value. Setting a numeric or date
	''' property to its MinValue clears that column to NULL.
	''' </summary>
	Public Shared Function Update(ByVal k_lockerentry As k_LockerEntry, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder()

		' A comma is written only once the builder already holds at least one assignment. For
		' example, with only Fees and Location set, the SET list becomes "Fees = @Fees, Location =
		' @Location".
		If k_lockerentry.orgElementId IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("orgElementId = {0}", db.BuildParameterName("orgElementId"))
		End If
		If k_lockerentry.LockerTypeId IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("LockerTypeId = {0}", db.BuildParameterName("LockerTypeId"))
		End If
		If k_lockerentry.LockerNumber IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("LockerNumber = {0}", db.BuildParameterName("LockerNumber"))
		End If
		If k_lockerentry.NumberOfKey IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("NumberOfKey = {0}", db.BuildParameterName("NumberOfKey"))
		End If
		If k_lockerentry.KeyNumber IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("KeyNumber = {0}", db.BuildParameterName("KeyNumber"))
		End If
		If k_lockerentry.Fees IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("Fees = {0}", db.BuildParameterName("Fees"))
		End If
		If k_lockerentry.Location IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("Location = {0}", db.BuildParameterName("Location"))
		End If
		If k_lockerentry.StatusOfLocker IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("StatusOfLocker = {0}", db.BuildParameterName("StatusOfLocker"))
		End If
		If k_lockerentry.CreatedBy IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If k_lockerentry.CreatedOn IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If k_lockerentry.LastModifyBy IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
		End If
		If k_lockerentry.LastModifiedOn IsNot Nothing Then

			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If

			sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' If every property is Nothing, there is nothing to set. The method returns 0 without
		' opening a connection or running any SQL.
		If sqlCommand.Length = 0 Then
			Return 0
		End If

		' An empty criteria gives the key-based form. For example, with the Fees/Location case
		' above, the full statement becomes "update k_LockerEntry set Fees = @Fees, Location =
		' @Location  where  LockerEntryId = @LockerEntryId".
		If String.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat("  where  LockerEntryId = {0}", db.BuildParameterName("LockerEntryId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If

		' The "update ... set" prefix is inserted last, after the empty check above. That order
		' lets the length test and the comma logic treat the builder as holding only assignments.
		sqlCommand.Insert(0, "update k_LockerEntry set ")

		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		' Each parameter block here must use exactly the same Nothing test as its SET block above.
		' Otherwise a marker in the SQL would have no parameter, or a parameter would have no
		' marker.
		If k_lockerentry.orgElementId IsNot Nothing Then

			' Int32.MinValue acts as an explicit "set to NULL" value. Nothing means "leave
			' unchanged", while MinValue means "write NULL".
			If k_lockerentry.orgElementId = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("orgElementId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("orgElementId"), DbType.Int32, k_lockerentry.orgElementId)
			End If
		End If
		If k_lockerentry.LockerTypeId IsNot Nothing Then

			If k_lockerentry.LockerTypeId = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LockerTypeId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LockerTypeId"), DbType.Int32, k_lockerentry.LockerTypeId)
			End If
		End If
		' String columns have no clearing value. Any non-Nothing string, including "", is written
		' as given.
		If k_lockerentry.LockerNumber IsNot Nothing Then

			db.AddInParameter(dbCommand, db.BuildParameterName("LockerNumber"), DbType.String, k_lockerentry.LockerNumber)
		End If
		If k_lockerentry.NumberOfKey IsNot Nothing Then

			If k_lockerentry.NumberOfKey = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("NumberOfKey"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("NumberOfKey"), DbType.Int32, k_lockerentry.NumberOfKey)
			End If
		End If
		If k_lockerentry.KeyNumber IsNot Nothing Then

			db.AddInParameter(dbCommand, db.BuildParameterName("KeyNumber"), DbType.String, k_lockerentry.KeyNumber)
		End If
		If k_lockerentry.Fees IsNot Nothing Then

			' Decimal.MinValue plays the same clearing role for Fees.
			If k_lockerentry.Fees = Decimal.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Fees"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("Fees"), DbType.Decimal, k_lockerentry.Fees)
			End If
		End If
		If k_lockerentry.Location IsNot Nothing Then

			db.AddInParameter(dbCommand, db.BuildParameterName("Location"), DbType.String, k_lockerentry.Location)
		End If
		' StatusOfLocker has no clearing value either, so a non-Nothing value always writes True
		' or False.
		If k_lockerentry.StatusOfLocker IsNot Nothing Then

			db.AddInParameter(dbCommand, db.BuildParameterName("StatusOfLocker"), DbType.Boolean, k_lockerentry.StatusOfLocker)
		End If
		If k_lockerentry.CreatedBy IsNot Nothing Then

			If k_lockerentry.CreatedBy = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, k_lockerentry.CreatedBy)
			End If
		End If
		If k_lockerentry.CreatedOn IsNot Nothing Then

			' Unlike Insert, a DateTime.MinValue here is an explicit request to set the column to
			' NULL, not a sign that the value was never set.
			If k_lockerentry.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, k_lockerentry.CreatedOn)
			End If
		End If
		If k_lockerentry.LastModifyBy IsNot Nothing Then

			If k_lockerentry.LastModifyBy = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, k_lockerentry.LastModifyBy)
			End If
		End If
		If k_lockerentry.LastModifiedOn IsNot Nothing Then

			If k_lockerentry.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, k_lockerentry.LastModifiedOn)
			End If
		End If

		' The key parameter is added only when the WHERE clause contains its marker, which happens
		' only when no criteria was given.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("LockerEntryId"), DbType.Int32, k_lockerentry.LockerEntryId)
		End If


		' The result of ExecuteNonQuery is returned directly. A return of 0 can mean either that
		' no property was set (see above) or that no row matched.
		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' As in Insert, the connection is only closed when no caller transaction is using it.
			If transaction Is Nothing Then
				If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function


#End Region

#Region "Delete Methods ..."
	'''<Summary>
	'''Delete mehod with entity object of k_LockerEntry
	'''</Summary>
	'''<Example>
	'''The following code example shoe how to Delete record using k_LockerEntry
	'''<Code>
	'''Public Sub DeleteTest()
	'''    Dim k_lockerentry As New k_LockerEntry()
	'''    Delete(k_lockerentry)
	'''End Sub
	'''</Code>
	'''</Example>
	'''<param name="k_lockerentry">Delete based on k_LockerEntry object</param>
	Public Shared Function Delete(ByVal k_lockerentry As k_LockerEntry) As Integer
		' Deletes the row whose LockerEntryId matches the entity's key. The return value is the
		' number of rows removed.
		Return Delete(k_lockerentry, Nothing, Nothing, String.Empty)
	End Function


	Public Shared Function Delete(ByVal k_lockerentry As k_LockerEntry, ByVal transaction As DbTransaction) As Integer
		Return Delete(k_lockerentry, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Delete(ByVal k_lockerentry As k_LockerEntry, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(k_lockerentry, Nothing, transaction, connectionStringName)
	End Function
	''' <summary>
	''' These criteria-only overloads pass Nothing for the entity. They therefore depend on a
	''' non-empty criteria, because the key path reads LockerEntryId from the entity.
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
	''' This is the worker for every Delete overload. The criteria, when present, decides which rows
	''' go. Otherwise the entity's key decides.
	''' </summary>
	Public Shared Function Delete(ByVal k_lockerentry As k_LockerEntry, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder()
		sqlCommand.AppendFormat("delete from k_LockerEntry")
		' For example, with no criteria and an entity key of 7, the statement is "delete from
		' k_LockerEntry where LockerEntryId =  @LockerEntryId" with the parameter set to 7. With
		' criteria "LockerTypeId = 3", the statement is "delete from k_LockerEntry where
		' LockerTypeId = 3".
		If String.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat(" where LockerEntryId =  {0}", db.BuildParameterName("LockerEntryId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If
		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
		' The key parameter is added only in the key-based case, matching the marker written
		' above.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("LockerEntryId"), DbType.Int32, k_lockerentry.LockerEntryId)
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
			' The command's connection is closed only outside a caller transaction, as in the
			' other workers.
			If transaction Is Nothing Then
				If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Retrieve Methods ..."

	''' <summary>
	''' Returns every row matching the criteria, or the whole table when criteria is empty. The
	''' criteria text is joined after " where " as written, with no parameters.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of k_LockerEntry)
		Dim sqlCommand As String = "select * from k_LockerEntry"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlCommand += " where " + criteria
		End If
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim IdataReader As DbDataReader = Nothing
		Try
			' The reader from ExecuteReader is converted to a list while it is still open.
			' BuildList must finish reading before the Finally block runs.
			IdataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
			Return BuildList(IdataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' The reader is closed on every path, including when BuildList throws partway through
			' the rows.
			If (IdataReader IsNot Nothing) AndAlso (Not IdataReader.IsClosed) Then
				IdataReader.Close()
			End If
		End Try
	End Function

	Public Shared Function Retrieve() As List(Of k_LockerEntry)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of k_LockerEntry)
		Return Retrieve(criteria, String.Empty)
	End Function
	Public Shared Function RetrieveByKey(ByVal lockerentryid As Integer, ByVal connectionStringName As String) As k_LockerEntry
		' The key is formatted into the criteria text. For example, 42 yields "select * from
		' k_LockerEntry where LockerEntryId = 42". The method returns the first row, or Nothing
		' when no row matches.
		Dim k_lockerentryList As List(Of k_LockerEntry) = Retrieve(String.Format("LockerEntryId = {0}", lockerentryid), connectionStringName)
		If k_lockerentryList.Count = 0 Then
			Return Nothing
		End If
		Return k_lockerentryList(0)
	End Function
	Public Shared Function RetrieveByKey(ByVal lockerentryid As Integer) As k_LockerEntry
		Return RetrieveByKey(lockerentryid, String.Empty)
	End Function

	''' <summary>
	''' Maps each row to a new entity by column name. A NULL column leaves that property as the
	''' constructor set it. DirectCast needs the column's exact CLR type (for example Int32 for the
	''' ids, Decimal for Fees, Boolean for StatusOfLocker), so a column of another type, such as
	''' bigint, throws.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of k_LockerEntry)
		Dim k_lockerentryList As New List(Of k_LockerEntry)()
		Dim k_lockerentry As k_LockerEntry
		While dataReader.Read()
			k_lockerentry = New k_LockerEntry()
			' LockerEntryId is read here even though Insert never writes it. This makes the key
			' available to the keyed Update and Delete calls.
			If Not IsDBNull(dataReader("LockerEntryId")) Then
				k_lockerentry.LockerEntryId = DirectCast(dataReader("LockerEntryId"), Int32)
			End If
			If Not IsDBNull(dataReader("orgElementId")) Then
				k_lockerentry.orgElementId = DirectCast(dataReader("orgElementId"), Int32)
			End If
			If Not IsDBNull(dataReader("LockerTypeId")) Then
				k_lockerentry.LockerTypeId = DirectCast(dataReader("LockerTypeId"), Int32)
			End If
			If Not IsDBNull(dataReader("LockerNumber")) Then
				k_lockerentry.LockerNumber = DirectCast(dataReader("LockerNumber"), String)
			End If
			If Not IsDBNull(dataReader("NumberOfKey")) Then
				k_lockerentry.NumberOfKey = DirectCast(dataReader("NumberOfKey"), Int32)
			End If
			If Not IsDBNull(dataReader("KeyNumber")) Then
				k_lockerentry.KeyNumber = DirectCast(dataReader("KeyNumber"), String)
			End If
			If Not IsDBNull(dataReader("Fees")) Then
				k_lockerentry.Fees = DirectCast(dataReader("Fees"), Decimal)
			End If
			If Not IsDBNull(dataReader("Location")) Then
				k_lockerentry.Location = DirectCast(dataReader("Location"), String)
			End If
			If Not IsDBNull(dataReader("StatusOfLocker")) Then
				k_lockerentry.StatusOfLocker = DirectCast(dataReader("StatusOfLocker"), Boolean)
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				k_lockerentry.CreatedBy = DirectCast(dataReader("CreatedBy"), Int32)
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				k_lockerentry.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
			End If
			If Not IsDBNull(dataReader("LastModifyBy")) Then
				k_lockerentry.LastModifyBy = DirectCast(dataReader("LastModifyBy"), Int32)
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				k_lockerentry.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
			End If
			k_lockerentryList.Add(k_lockerentry)
		End While
		Return k_lockerentryList
	End Function

	''' <summary>
	''' An empty table returns Nothing rather than an empty list, so callers must check for Nothing.
	''' Every property of k_LockerEntry needs a column of the same name, or row(prop.Name) throws.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of k_LockerEntry)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim k_lockerentryList As List(Of k_LockerEntry) = New List(Of k_LockerEntry)()
		Dim k_lockerentry As New k_LockerEntry()
		' The property list is read once and reused for every row. The temporary instance exists
		' only to supply the type.
		Dim properties As Reflection.PropertyInfo() = k_lockerentry.[GetType]().GetProperties()
		For i As Integer = 0 To dt.Rows.Count - 1
			Dim row As DataRow = dt.Rows(i)
			k_lockerentry = New k_LockerEntry()
			For Each prop As Reflection.PropertyInfo In properties
				' DBNull becomes Nothing. Any other value is assigned as stored, so the column's
				' type must be assignable to the property's type.
				If row(prop.Name) Is DBNull.Value Then
					prop.SetValue(k_lockerentry, Nothing, Nothing)
				Else
					prop.SetValue(k_lockerentry, row(prop.Name), Nothing)
				End If
			Next
			k_lockerentryList.Add(k_lockerentry)
		Next
		k_lockerentry = Nothing
		properties = Nothing
		Return k_lockerentryList
	End Function

	''' <summary>
	''' An empty list returns Nothing, not an empty table. Columns come from the first element's
	''' runtime type and are used for every row.
	''' </summary>
	Public Shared Function ToDataTable(ByVal k_lockerentryList As List(Of k_LockerEntry)) As DataTable
		If k_lockerentryList.Count = 0 Then
			Return Nothing
		End If
		Dim properties As Reflection.PropertyInfo() = k_lockerentryList(0).[GetType]().GetProperties()
		Dim dt As New DataTable()
		Dim i As Integer = 0
		While i < properties.Length
			Dim [property] As Reflection.PropertyInfo = properties(i)
			' A generic property type such as a Nullable Int32 has the type name
			' "System.Nullable`1[System.Int32]". Cutting from "[" and removing the brackets leaves
			' "System.Int32", so the column uses the underlying type, which a DataColumn can hold.
			' The name is looked up without throwing and ignoring case.
			If [property].PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
			End If
			i += 1
		End While

		Dim row As DataRow
		i = 0
		While i < k_lockerentryList.Count
			Dim k_lockerentry As k_LockerEntry = k_lockerentryList(i)
			row = dt.NewRow()
			For Each [property] As Reflection.PropertyInfo In properties
				' A property that is Nothing is written as DBNull.Value, because a DataRow stores
				' a missing value as DBNull rather than Nothing.
				If [property].GetValue(k_lockerentry, Nothing) Is Nothing Then
					row([property].Name) = DBNull.Value
				Else
					row([property].Name) = [property].GetValue(k_lockerentry, Nothing)
				End If
			Next
			dt.Rows.Add(row)
			i += 1
		End While
		row = Nothing
		properties = Nothing
		Return dt
	End Function

#End Region

End Class
End Namespace
