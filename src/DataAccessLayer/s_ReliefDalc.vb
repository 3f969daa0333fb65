Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Data.SqlTypes
Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection


Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Linq
Namespace DataAccessLayer
''' <summary>
''' Maps rows of the s_Relief table to s_Relief objects and back, using parameterized insert, update
''' and delete statements and a select filtered by raw where-clause text. Overloads forward to one
''' full method per operation, passing Nothing for a missing transaction or criteria and
''' String.Empty for the connection name, which then falls back to
''' ConfigManager.ConnectionStringName. Retrieve hands an open reader to BuildList and closes it
''' afterwards, and RetrieveByKey is Retrieve filtered by ReliefId. A passed transaction is used as
''' given and its connection is left to the caller. ToListOfObjects and ToDataTable convert by
''' reflection, matching columns to property names.
''' </summary>
Public Class s_ReliefDalc
		
#Region " Overloaded Methods. "

    ''' <summary>
    ''' Inserts on the default connection without a transaction; the generated key lands in a local
    ''' variable and is dropped, so callers that need the new ReliefId must use an overload with a
    ''' ByRef ReliefId.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_relief As s_Relief)

        Dim ReliefId As Integer = 0
        Insert(s_relief, Nothing, String.Empty, ReliefId)

    End Sub

    ''' <summary>
    ''' Same as the default insert but against the named connection string; the generated key is
    ''' discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_relief As s_Relief, ByVal connectionStringName As String)

        Dim ReliefId As Integer = 0
        Insert(s_relief, Nothing, connectionStringName, ReliefId)

    End Sub

    ''' <summary>
    ''' Default connection, no transaction; the generated identity is written back through ReliefId.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_relief As s_Relief, ByRef ReliefId As Integer)

        Insert(s_relief, Nothing, String.Empty, ReliefId)

    End Sub

    ''' <summary>
    ''' Named connection, no transaction; the generated identity is written back through ReliefId.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_relief As s_Relief, ByVal connectionStringName As String, ByRef ReliefId As Integer)

        Insert(s_relief, Nothing, connectionStringName, ReliefId)

    End Sub

    ''' <summary>
    ''' Runs the insert on the caller's transaction and returns the generated identity through
    ''' ReliefId; the caller keeps ownership of the transaction and its connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_relief As s_Relief, ByVal transaction As DbTransaction, ByRef ReliefId As Integer)

        Insert(s_relief, transaction, String.Empty, ReliefId)

    End Sub

    ''' <summary>
    ''' Transactional insert against a named connection; the generated key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_relief As s_Relief, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim ReliefId As Integer = 0
        Insert(s_relief, transaction, connectionStringName, ReliefId)

    End Sub

    ''' <summary>
    ''' Transactional insert on the default connection; the generated key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_relief As s_Relief, ByVal transaction As DbTransaction)

        Dim ReliefId As Integer = 0
        Insert(s_relief, transaction, String.Empty, ReliefId)

    End Sub

#End Region

    ''' <summary>
    ''' Writes all sixteen non-key columns in one statement; ReliefId is left out of the column list
    ''' so the database assigns it. Nothing becomes SQL NULL, and so does any date property equal to
    ''' DateTime.MinValue. The trailing select scope_identity() makes ExecuteScalar return the new
    ''' key, which CInt converts before it is stored in the ByRef ReliefId. Without a transaction
    ''' the command connection is closed afterwards if it is still open.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_relief As s_Relief, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReliefId As Integer)

        Dim database As Database

        ' A Nothing or empty name means the application's configured default connection string is
        ' used.
        If (String.IsNullOrEmpty(connectionStringName)) Then

            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            database = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim dbCommand As DbCommand
        Dim paramValue As Object
        Dim stringBuilder As StringBuilder = New StringBuilder

		stringBuilder.Append("insert into s_Relief(")
		' The values list below must name the same columns in the same order, because INSERT pairs
		' columns and values by position; adding a column means touching both lists and adding its
		' parameter.
		stringBuilder.Append("[Description], [WithEffectFrom], [Amount], [AllowanceDeductionId], [Percentage], [MaximumAmount], [MultipleFactor], [TypeOfRelief], [Tougle], [HigherLower], [TypeOfMultipleFactor], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [EntryDate]")
		stringBuilder.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix (for example @Description on SQL
		' Server). The same call is repeated in AddInParameter so that the placeholder and the
		' parameter name match exactly.
		stringBuilder.AppendFormat("{0}", database.BuildParameterName("Description"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("WithEffectFrom"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("Amount"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("AllowanceDeductionId"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("Percentage"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("MaximumAmount"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("MultipleFactor"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("TypeOfRelief"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("Tougle"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("HigherLower"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("TypeOfMultipleFactor"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("LastModifyBy"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
		stringBuilder.AppendFormat(", {0}", database.BuildParameterName("EntryDate"))
		stringBuilder.Append(")")
        ' This runs in the same batch as the insert, so the value returned is the identity
        ' produced by this statement in this scope, not the count of rows affected.
        stringBuilder.Append(" select scope_identity()")

		dbCommand = database.GetSqlStringCommand(stringBuilder.ToString())

		' Each property follows the same rule: Nothing is replaced by DBNull.Value, which is how
		' ADO.NET parameters carry SQL NULL.
		If Not (s_relief.Description Is Nothing) Then
            paramValue = s_relief.Description
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("Description"), DbType.String, paramValue)
		' A date equal to DateTime.MinValue is treated as unset and sent as NULL. Any other date
		' is sent unchanged.
		If Not (s_relief.WithEffectFrom Is Nothing) AndAlso s_relief.WithEffectFrom.Value <> DateTime.MinValue Then
            paramValue = s_relief.WithEffectFrom
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("WithEffectFrom"), DbType.DateTime, paramValue)
		' Numeric properties here are checked only for Nothing. A Decimal.MinValue or
		' Integer.MinValue value is written as the number itself, whereas Update turns those
		' values into NULL.
		If Not (s_relief.Amount Is Nothing) Then
            paramValue = s_relief.Amount
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("Amount"), DbType.Decimal, paramValue)
		If Not (s_relief.AllowanceDeductionId Is Nothing) Then
            paramValue = s_relief.AllowanceDeductionId
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("AllowanceDeductionId"), DbType.Int32, paramValue)
		If Not (s_relief.Percentage Is Nothing) Then
            paramValue = s_relief.Percentage
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("Percentage"), DbType.Decimal, paramValue)
		If Not (s_relief.MaximumAmount Is Nothing) Then
            paramValue = s_relief.MaximumAmount
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("MaximumAmount"), DbType.Decimal, paramValue)
		If Not (s_relief.MultipleFactor Is Nothing) Then
            paramValue = s_relief.MultipleFactor
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("MultipleFactor"), DbType.Int32, paramValue)
		If Not (s_relief.TypeOfRelief Is Nothing) Then
            paramValue = s_relief.TypeOfRelief
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("TypeOfRelief"), DbType.String, paramValue)
		If Not (s_relief.Tougle Is Nothing) Then
            paramValue = s_relief.Tougle
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("Tougle"), DbType.String, paramValue)
		If Not (s_relief.HigherLower Is Nothing) Then
            paramValue = s_relief.HigherLower
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("HigherLower"), DbType.String, paramValue)
		If Not (s_relief.TypeOfMultipleFactor Is Nothing) Then
            paramValue = s_relief.TypeOfMultipleFactor
        Else
            paramValue = DBNull.Value
        End If
		database.AddInParameter(dbCommand, database.BuildParameterName("TypeOfMultipleFactor"), DbType.String, paramValue)
		' The audit columns follow the same Nothing-to-DBNull rule as the business columns above.
		' Nothing fills them in automatically, so the caller must set them.
		If Not (s_relief.CreatedBy Is Nothing) Then
			paramValue = s_relief.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
		' Like the other dates, a CreatedOn of DateTime.MinValue is stored as NULL rather than as
		' that date.
		If Not (s_relief.CreatedOn Is Nothing) AndAlso s_relief.CreatedOn.Value <> DateTime.MinValue Then
			paramValue = s_relief.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
		If Not (s_relief.LastModifyBy Is Nothing) Then
			paramValue = s_relief.LastModifyBy
		Else
			paramValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)
		If Not (s_relief.LastModifiedOn Is Nothing) AndAlso s_relief.LastModifiedOn.Value <> DateTime.MinValue Then
			paramValue = s_relief.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
		If Not (s_relief.EntryDate Is Nothing) AndAlso s_relief.EntryDate.Value <> DateTime.MinValue Then
			paramValue = s_relief.EntryDate
		Else
			paramValue = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("EntryDate"), DbType.DateTime, paramValue)


        ' With no transaction the library runs the command on its own connection. With a
        ' transaction it runs on the transaction's connection, so this insert commits or rolls
        ' back together with the caller's other work.
        Try
            If transaction Is Nothing Then
                ' scope_identity() comes back as a numeric object, and CInt narrows it to Integer.
                ' For example, a returned 57 sets ReliefId to 57.
                ReliefId = CInt(database.ExecuteScalar(dbCommand))
            Else
                ReliefId = CInt(database.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            ' The exception is passed on to the caller unchanged in type; the Finally block below
            ' still runs first.
            Throw ex
        Finally
            ' The connection is closed only when this method is not working inside a transaction,
            ' because that connection belongs to the caller, who still has to commit or roll back
            ' on it.
            If transaction Is Nothing Then

                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If

            End If
        End Try


    End Sub

#Region " Overloaded Methods. "

    ''' <summary>
    ''' Updates the row whose key is s_relief.ReliefId, on the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal s_relief As s_Relief) As Integer

		Return Update(s_relief, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Keyed update on the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal s_relief As s_Relief, ByVal transaction As DbTransaction) As Integer

		Return Update(s_relief, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Keyed update on the caller's transaction, against a named connection.
    ''' </summary>
    Public Shared Function Update(ByVal s_relief As s_Relief, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Update(s_relief, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' The criteria text replaces the key filter. Every matching row gets the same SET values, and
    ''' s_relief.ReliefId is not used.
    ''' </summary>
    Public Shared Function Update(ByVal s_relief As s_Relief, ByVal criteria As String) As Integer

		Return Update(s_relief, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Criteria-based update against a named connection, without a transaction.
    ''' </summary>
    Public Shared Function Update(ByVal s_relief As s_Relief, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(s_relief, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' Criteria-based update on the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal s_relief As s_Relief, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Update(s_relief, criteria, transaction, String.Empty)

    End Function

#End Region

    ''' <summary>
    ''' Builds a partial update. Only properties that are not Nothing appear in the SET clause, so a
    ''' Nothing property leaves its column untouched. To clear a column, set the property to its
    ''' MinValue sentinel, which is bound as NULL. Returns the number of rows affected. If every
    ''' property is Nothing, it returns 0 without creating a command.
    ''' </summary>
    Public Shared Function Update(ByVal s_relief As s_Relief, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


        'get the database object
        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            database = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim dbCommand As DbCommand
        Dim paramName As String

        ' The SET list is built first without its prefix. The where clause is appended to it, and
        ' only then is "update s_Relief set " inserted at position 0.
        Dim stringBuilder As StringBuilder = New StringBuilder

		If Not (s_relief.Description Is Nothing) Then
            ' ", " is added only when the builder already holds an assignment, so the first
            ' assignment has no leading comma. For example, with only Amount and Percentage set
            ' the list reads "Amount = @Amount, Percentage = @Percentage".
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "Description"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		' A MinValue date is still part of SET here, because the check is only for Nothing. It is
		' bound to DBNull further down, which is how a date column gets cleared.
		If Not (s_relief.WithEffectFrom Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "WithEffectFrom"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		If Not (s_relief.Amount Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "Amount"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		If Not (s_relief.AllowanceDeductionId Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "AllowanceDeductionId"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		If Not (s_relief.Percentage Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "Percentage"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		If Not (s_relief.MaximumAmount Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "MaximumAmount"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		If Not (s_relief.MultipleFactor Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "MultipleFactor"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		If Not (s_relief.TypeOfRelief Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "TypeOfRelief"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		If Not (s_relief.Tougle Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "Tougle"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		If Not (s_relief.HigherLower Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "HigherLower"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		If Not (s_relief.TypeOfMultipleFactor Is Nothing) Then
            If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "TypeOfMultipleFactor"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

        End If

		' The audit columns are included only when they are set. An update that leaves
		' LastModifiedOn as Nothing does not touch the stored modification date.
		If Not (s_relief.CreatedBy Is Nothing) Then
			If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "CreatedBy"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

		End If

		If Not (s_relief.CreatedOn Is Nothing) Then
			If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "CreatedOn"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

		End If

		If Not (s_relief.LastModifyBy Is Nothing) Then
			If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "LastModifyBy"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

		End If

		If Not (s_relief.LastModifiedOn Is Nothing) Then
			If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "LastModifiedOn"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

		End If

		If Not (s_relief.EntryDate Is Nothing) Then
			If String.IsNullOrEmpty(stringBuilder.ToString()) = False Then stringBuilder.Append(", ")
			paramName = "EntryDate"
			stringBuilder.AppendFormat("{0} = {1}", paramName, database.BuildParameterName(paramName))

		End If


		' An empty builder means no property was set. Returning here avoids running the invalid
		' statement "update s_Relief set where ...", and the caller gets 0 rows affected.
		If stringBuilder.Length = 0 Then
			Return 0
		End If

		' Without criteria the row is chosen by the ReliefId parameter, whose value is bound
		' further down. With criteria the text is appended verbatim, so it must be valid SQL over
		' s_Relief columns, and no parameters are added for it.
		If String.IsNullOrEmpty(criteria) = True Then
			stringBuilder.AppendFormat("  where  ReliefId = {0}", database.BuildParameterName("ReliefId"))
		Else
			stringBuilder.AppendFormat(" where {0}", criteria)
		End If

		' Worked example: only Description and Amount set and no criteria gives "update s_Relief
		' set Description = @Description, Amount = @Amount  where  ReliefId = @ReliefId".
		stringBuilder.Insert(0, "update s_Relief set ")
        dbCommand = database.GetSqlStringCommand(stringBuilder.ToString())

		' The parameter checks below must mirror the SET checks above: a parameter is added
		' exactly when its property is not Nothing. If the two drift apart, a placeholder is left
		' unbound or a parameter is left unused.
		If Not (s_relief.Description Is Nothing) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("Description"), DbType.String, s_relief.Description)
		End If
		If Not (s_relief.WithEffectFrom Is Nothing) Then
			' DateTime.MinValue is the sentinel for "set this column to NULL". Any other date is
			' bound as it is.
			If (s_relief.WithEffectFrom.Value = Date.MinValue) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("WithEffectFrom"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("WithEffectFrom"), DbType.DateTime, s_relief.WithEffectFrom)
			End If
		End If
        If Not (s_relief.Amount Is Nothing) Then
            ' Decimal.MinValue plays the same role for decimal columns. For example, an Amount of
            ' Decimal.MinValue writes NULL, while an Amount of 0 writes 0.
            If (s_relief.Amount = decimal.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("Amount"), DbType.Decimal, s_relief.Amount)
            End If
        End If
        If Not (s_relief.AllowanceDeductionId Is Nothing) Then
            ' Integer.MinValue is the NULL sentinel for integer columns. Any other integer,
            ' including 0, is written as is.
            If (s_relief.AllowanceDeductionId = Integer.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("AllowanceDeductionId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("AllowanceDeductionId"), DbType.Int32, s_relief.AllowanceDeductionId)
            End If
        End If
        If Not (s_relief.Percentage Is Nothing) Then
            If (s_relief.Percentage = decimal.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("Percentage"), DbType.Decimal, s_relief.Percentage)
            End If
        End If
        If Not (s_relief.MaximumAmount Is Nothing) Then
            If (s_relief.MaximumAmount = decimal.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("MaximumAmount"), DbType.Decimal, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("MaximumAmount"), DbType.Decimal, s_relief.MaximumAmount)
            End If
        End If
        If Not (s_relief.MultipleFactor Is Nothing) Then
            If (s_relief.MultipleFactor = Integer.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("MultipleFactor"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("MultipleFactor"), DbType.Int32, s_relief.MultipleFactor)
            End If
        End If
		' String columns have no sentinel. An empty string is stored as an empty string, and the
		' only way to skip the column is Nothing, which cannot set it to NULL.
		If Not (s_relief.TypeOfRelief Is Nothing) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("TypeOfRelief"), DbType.String, s_relief.TypeOfRelief)
		End If
		If Not (s_relief.Tougle Is Nothing) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("Tougle"), DbType.String, s_relief.Tougle)
		End If
		If Not (s_relief.HigherLower Is Nothing) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("HigherLower"), DbType.String, s_relief.HigherLower)
		End If
		If Not (s_relief.TypeOfMultipleFactor Is Nothing) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("TypeOfMultipleFactor"), DbType.String, s_relief.TypeOfMultipleFactor)
		End If
		If Not (s_relief.CreatedBy Is Nothing) Then
			If (s_relief.CreatedBy = Integer.MinValue) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, s_relief.CreatedBy)
			End If
		End If
		If Not (s_relief.CreatedOn Is Nothing) Then
			If (s_relief.CreatedOn.Value = Date.MinValue) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, s_relief.CreatedOn)
			End If
		End If
		If Not (s_relief.LastModifyBy Is Nothing) Then
			If (s_relief.LastModifyBy = Integer.MinValue) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, s_relief.LastModifyBy)
			End If
		End If
		If Not (s_relief.LastModifiedOn Is Nothing) Then
			If (s_relief.LastModifiedOn.Value = Date.MinValue) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_relief.LastModifiedOn)
			End If
		End If
		If Not (s_relief.EntryDate Is Nothing) Then
			If (s_relief.EntryDate.Value = Date.MinValue) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("EntryDate"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("EntryDate"), DbType.DateTime, s_relief.EntryDate)
			End If
		End If


		' Added only in the keyed case, matching the where clause built above. When criteria is
		' supplied, ReliefId would be an extra unused parameter, so it is not added.
		If String.IsNullOrEmpty(criteria) = True Then
			database.AddInParameter(dbCommand, database.BuildParameterName("ReliefId"), DbType.Int32, s_relief.ReliefId)
		End If

		Dim returnValue As Integer

        Try

            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed. A keyed update of a ReliefId
                ' that does not exist returns 0 rather than raising an error.
                returnValue = database.ExecuteNonQuery(dbCommand)
            Else
                returnValue = database.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally

            ' As in Insert, only a connection this method owns is closed; a transaction's
            ' connection stays open for the caller.
            If transaction Is Nothing Then

                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If

            End If

        End Try

        ' 0 can mean either that nothing was set (the early return) or that no row matched the
        ' filter.
        Return returnValue

    End Function

#Region " Overloaded Methods. "

    ''' <summary>
    ''' Deletes the single row whose key is s_relief.ReliefId, using the default connection.
    ''' </summary>
    Public Shared Function Delete(ByVal s_relief As s_Relief) As Integer

        Return Delete(s_relief, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Keyed delete on the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal s_relief As s_Relief, ByVal transaction As DbTransaction) As Integer

        Return Delete(s_relief, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Keyed delete on the caller's transaction, against a named connection.
    ''' </summary>
    Public Shared Function Delete(ByVal s_relief As s_Relief, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(s_relief, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes every row matching the raw criteria. s_relief is passed as Nothing because it is
    ''' read only when criteria is empty.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Criteria-based delete against a named connection.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' Criteria-based delete on the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function


#End Region

    ''' <summary>
    ''' Precondition: when criteria is empty, s_relief must not be Nothing, because its ReliefId
    ''' supplies the key. When criteria is given, s_relief is ignored and every matching row is
    ''' removed. Returns the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal s_relief As s_Relief, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'get the database object
        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            database = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim dbCommand As DbCommand
        Dim returnValue As Integer

        Dim stringBuilder As StringBuilder = New StringBuilder
        stringBuilder.AppendFormat("delete from s_Relief")

        ' Keyed form for example: "delete from s_Relief where ReliefId =  @ReliefId". The criteria
        ' form appends the caller's text after " where " unchanged.
        If String.IsNullOrEmpty(criteria) = True Then
            stringBuilder.AppendFormat(" where ReliefId =  {0}", database.BuildParameterName("ReliefId"))
        Else
            stringBuilder.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = database.GetSqlStringCommand(stringBuilder.ToString())

        ' Bound only in the keyed form, mirroring the where clause built above.
        If String.IsNullOrEmpty(criteria) = True Then
            database.AddInParameter(dbCommand, database.BuildParameterName("ReliefId"), DbType.Int32, s_relief.ReliefId)
        End If

        Try

            If transaction Is Nothing Then
                ' A return value of 0 means no row matched; it is not treated as an error.
                returnValue = database.ExecuteNonQuery(dbCommand)
            Else
                returnValue = database.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally

            ' The connection is closed only when no transaction was passed, so a transaction's
            ' connection stays open for its commit or rollback.
            If transaction Is Nothing Then

                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If

            End If

        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Returns every s_Relief row, or only those matching criteria, which is appended after " where
    ''' " as raw SQL. The result is a new list, empty when nothing matches. This read never uses a
    ''' transaction, so it runs on its own connection from the chosen connection string.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of s_Relief)

        ' select * is needed because BuildList reads every mapped column by name. A result missing
        ' any of those columns makes BuildList throw.
        Dim sql As String = "select * from s_Relief"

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
            ' ExecuteReader returns an IDataReader. The cast to DbDataReader matches the type that
            ' BuildList expects.
            dataReader = CType(database.ExecuteReader(CommandType.Text, sql), DbDataReader)

            ' The return sits inside Try, so the Finally block below closes the reader only after
            ' BuildList has read every row into the list.
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            ' dataReader is still Nothing if ExecuteReader itself threw, hence the check before
            ' closing it.
            If dataReader IsNot Nothing Then
                If dataReader.IsClosed = False Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Function

#Region " Overloaded Methods. "

    ''' <summary>
    ''' Loads all rows from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of s_Relief)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' Filters by raw criteria on the default connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of s_Relief)

        Return Retrieve(criteria, String.Empty)

    End Function

#End Region

    ''' <summary>
    ''' Formats the integer key straight into the filter, for example 42 becomes "ReliefId = 42", so
    ''' no quoting is involved. Returns the first row found, or Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal reliefid As Int32, ByVal connectionStringName As String) As s_Relief

        Dim list As List(Of s_Relief) = Retrieve(String.Format("ReliefId = {0}", reliefid), connectionStringName)

        If Not list Is Nothing AndAlso (list.Count > 0) Then
            Return list(0)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Key lookup on the default connection.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal reliefid As Int32) As s_Relief
     
       Return RetrieveByKey(reliefid, String.Empty)

    End Function

    ''' <summary>
    ''' Turns each reader row into a new s_Relief. A column that is DBNull is skipped, so its
    ''' property keeps whatever value a fresh s_Relief has. The method neither opens nor closes the
    ''' reader; Retrieve owns it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of s_Relief)

        Dim s_reliefList As List(Of s_Relief) = New List(Of s_Relief)

        While dataReader.Read()

            ' A new object per row keeps the list entries independent of one another.
            Dim s_relief As s_Relief = New s_Relief()

            ' CType unboxes the column value directly, so each database column type must match the
            ' cast. For example, an Int32 property needs an int column; a bigint column would
            ' throw InvalidCastException.
            If Not IsDBNull(dataReader("ReliefId")) Then
                s_relief.ReliefId = CType(dataReader("ReliefId"), Int32)
            End If

            If Not IsDBNull(dataReader("Description")) Then
                s_relief.Description = CType(dataReader("Description"), String)
            End If

            If Not IsDBNull(dataReader("WithEffectFrom")) Then
                s_relief.WithEffectFrom = CType(dataReader("WithEffectFrom"), DateTime)
            End If

            If Not IsDBNull(dataReader("Amount")) Then
                s_relief.Amount = CType(dataReader("Amount"), Decimal)
            End If

            If Not IsDBNull(dataReader("AllowanceDeductionId")) Then
                s_relief.AllowanceDeductionId = CType(dataReader("AllowanceDeductionId"), Int32)
            End If

            If Not IsDBNull(dataReader("Percentage")) Then
                s_relief.Percentage = CType(dataReader("Percentage"), Decimal)
            End If

            If Not IsDBNull(dataReader("MaximumAmount")) Then
                s_relief.MaximumAmount = CType(dataReader("MaximumAmount"), Decimal)
            End If

            If Not IsDBNull(dataReader("MultipleFactor")) Then
                s_relief.MultipleFactor = CType(dataReader("MultipleFactor"), Int32)
            End If

            If Not IsDBNull(dataReader("TypeOfRelief")) Then
                s_relief.TypeOfRelief = CType(dataReader("TypeOfRelief"), String)
            End If

            If Not IsDBNull(dataReader("Tougle")) Then
                s_relief.Tougle = CType(dataReader("Tougle"), String)
            End If

            If Not IsDBNull(dataReader("HigherLower")) Then
                s_relief.HigherLower = CType(dataReader("HigherLower"), String)
            End If

            If Not IsDBNull(dataReader("TypeOfMultipleFactor")) Then
                s_relief.TypeOfMultipleFactor = CType(dataReader("TypeOfMultipleFactor"), String)
            End If

			If Not IsDBNull(dataReader("CreatedBy")) Then
				s_relief.CreatedBy = CType(dataReader("CreatedBy"), Int32)
			End If

			If Not IsDBNull(dataReader("CreatedOn")) Then
				s_relief.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			End If

			If Not IsDBNull(dataReader("LastModifyBy")) Then
				s_relief.LastModifyBy = CType(dataReader("LastModifyBy"), Int32)
			End If

			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				s_relief.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			End If

			If Not IsDBNull(dataReader("EntryDate")) Then
				s_relief.EntryDate = CType(dataReader("EntryDate"), DateTime)
			End If


            ' The list keeps the rows in reader order, which is whatever order the select
            ' returned, since the SQL has no ORDER BY.
            s_reliefList.Add(s_relief)

        End While

        Return s_reliefList

    End Function

    ''' <summary>
    ''' Converts to list of objects.
    ''' </summary>
    ''' <param name="dt">The dt.</param>
    ''' <returns>List collection of s_Relief</returns>
    ''' <remarks></remarks>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of s_Relief)

        ' Returns Nothing, not an empty list, when the table has no rows, which differs from
        ' Retrieve. A Nothing table throws on dt.Rows.
        If dt.Rows.Count = 0 Then Return Nothing

        Dim dr As DataRow
        Dim rowIndex As Integer
        Dim s_reliefList As List(Of s_Relief) = New List(Of s_Relief)
        Dim s_relief As s_Relief = New s_Relief

        ' The property list is read once from a throwaway instance and reused for every row. Each
        ' public property of s_Relief, including ReliefId, must exist as a column of dt, or
        ' dr(prop.Name) throws ArgumentException.
        Dim propList() As PropertyInfo = s_relief.GetType.GetProperties

        For rowIndex = 0 To dt.Rows.Count - 1

            dr = dt.Rows(rowIndex)
            ' A fresh instance per row, so each list entry is a separate object.
            s_relief = New s_Relief

            For Each prop As PropertyInfo In propList

                ' DBNull maps to Nothing. Other values are assigned unconverted, so their runtime
                ' type must fit the property; for example, a boxed Int32 fits an Integer?
                ' property, but an Int64 column value makes SetValue throw.
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(s_relief, Nothing, Nothing)
                Else
                    prop.SetValue(s_relief, dr(prop.Name), Nothing)
                End If

            Next

            s_reliefList.Add(s_relief)

        Next

        ' Only the list leaves the method; these locals are just released.
        s_relief = Nothing
        propList = Nothing

        Return s_reliefList


    End Function

    ''' <summary>
    ''' Converts to datatable.
    ''' </summary>
    ''' <param name="s_reliefList">The s_relief list.</param>
    ''' <returns>Datatable generated from List collection of s_Relief</returns>
    ''' <remarks></remarks>
    Public Shared Function ToDataTable(ByVal s_reliefList As List(Of s_Relief)) As DataTable

        ' An empty list gives Nothing rather than an empty table. A Nothing list throws on Count.
        If s_reliefList.Count = 0 Then Return Nothing

        Dim dr As DataRow
        ' The column schema comes from the runtime type of the first element, and every later
        ' element is read with those same PropertyInfo objects.
        Dim propList() As PropertyInfo = s_reliefList(0).GetType.GetProperties
        Dim dt As DataTable = New DataTable()
        Dim rowIndex As Integer = 0


        For Each prop As PropertyInfo In propList

            ' DataColumn does not accept Nullable(Of T), so the underlying type is recovered from
            ' the type name. "System.Nullable`1[System.Int32]" is cut from "[" onwards, and the
            ' brackets are removed, leaving "System.Int32". Type.GetType then resolves that name
            ' without throwing and ignoring case.
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If

        Next

        For rowIndex = 0 To s_reliefList.Count - 1

            Dim s_relief As s_Relief = s_reliefList(rowIndex)
            ' Each row is created from dt so that it carries the column schema built above before
            ' values are assigned.
            dr = dt.NewRow()

            For Each prop As PropertyInfo In propList

                ' A property that is Nothing becomes DBNull, which the DataRow needs in order to
                ' hold a missing value; any other value is stored as returned.
                If prop.GetValue(s_relief, Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(s_relief, Nothing)
                End If

            Next

            dt.Rows.Add(dr)

        Next


        dr = Nothing
        propList = Nothing

        ' The table has one column per public property and one row per list element, in list
        ' order.
        Return dt

    End Function

End Class
End Namespace
