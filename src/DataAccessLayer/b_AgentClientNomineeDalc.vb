#Region "Namespaces..."

Imports System
Imports System.Text
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' DataAccessLayer component class for b_AgentClientNominee
	''' </summary>
	Public Class b_AgentClientNomineeDalc

    Public Overloads Shared Sub Insert(ByVal b_agentclientnominee As b_AgentClientNominee)
        ' Holds the new identity only because the full overload takes the id ByRef. The value is
        ' dropped when this overload returns.
        Dim AgentClientNomineeId As Integer = 0
        Insert(b_agentclientnominee, Nothing, String.Empty, AgentClientNomineeId)
    End Sub

    ''' <summary>
    ''' Same as the default Insert, but it resolves the database from the named connection string.
    ''' The generated key is discarded.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal connectionStringName As String)
        Dim AgentClientNomineeId As Integer = 0
        Insert(b_agentclientnominee, Nothing, connectionStringName, AgentClientNomineeId)
    End Sub

    ''' <summary>
    ''' Lets a caller pass its own variable to receive the generated key. After the call it holds
    ''' the scope_identity() value of the inserted row.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_agentclientnominee As b_AgentClientNominee, ByRef AgentClientNomineeId As Integer)
        Insert(b_agentclientnominee, Nothing, String.Empty, AgentClientNomineeId)
    End Sub

    Public Overloads Shared Sub Insert(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal connectionStringName As String, ByRef AgentClientNomineeId As Integer)
        Insert(b_agentclientnominee, Nothing, connectionStringName, AgentClientNomineeId)
    End Sub

    ''' <summary>
    ''' Runs the insert inside the caller's transaction on the default connection. The row becomes
    ''' permanent only when the caller commits.
    ''' </summary>
    Overloads Shared Sub Insert(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal transaction As DbTransaction, ByRef AgentClientNomineeId As Integer)
        Insert(b_agentclientnominee, transaction, String.Empty, AgentClientNomineeId)
    End Sub

    ''' <summary>
    ''' The name is used only to create the Database object. Execution uses the transaction's own
    ''' connection.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim AgentClientNomineeId As Integer = 0

        Insert(b_agentclientnominee, transaction, connectionStringName, AgentClientNomineeId)
    End Sub

    Public Overloads Shared Sub Insert(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal transaction As DbTransaction)
        Dim AgentClientNomineeId As Integer = 0
        Insert(b_agentclientnominee, transaction, String.Empty, AgentClientNomineeId)
    End Sub
    ''' <summary>
    ''' Inserts a record into the b_AgentClientNominee table.
    ''' </summary>
    ''' <param name="b_agentclientnominee">b_AgentClientNominee record to insert.</param>	
	Public Overloads Shared Sub Insert(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AgentClientNomineeId As Integer)

        ' Chooses the configured database. A Nothing or empty name falls back to
        ' ConfigManager.ConnectionStringName. Update, Delete and Retrieve resolve the database the
        ' same way.
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        ' Holds each column's value, or DBNull, in turn. Each AddInParameter call receives the
        ' value held at that moment, so reassigning it for the next column leaves earlier
        ' parameters unchanged.
        Dim paramValue As Object

        Dim sqlCommand As New StringBuilder()

        ' The column list here and the values list below must stay in the same order, because the
        ' insert pairs them by position. AgentClientNomineeId is left out because the database
        ' generates it and the batch reads it back through scope_identity().
        sqlCommand.Append("insert into b_AgentClientNominee(")
		sqlCommand.Append("[AgentClientId], [SrNo], [Name1], [Name2], [Name3], [AddressId], [DateOfBirth], [Percentage], [Witness1], [Witness2], [RelationCode], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlCommand.Append(") values( ")

		' BuildParameterName adds the provider's parameter prefix; for SQL Server that is "@",
		' giving "values( @AgentClientId,@SrNo,...)". The same call names each parameter added
		' below, so placeholders and parameters match.
		sqlCommand.AppendFormat("{0}", database.BuildParameterName("AgentClientId"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("SrNo"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Name1"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Name2"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Name3"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("AddressId"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("DateOfBirth"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Percentage"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Witness1"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Witness2"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("RelationCode"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("LastModifiedBy"))
		sqlCommand.AppendFormat(",{0}", database.BuildParameterName("LastModifiedOn"))

		sqlCommand.Append(")")

        ' The select runs in the same batch as the insert. ExecuteScalar therefore returns the
        ' identity generated by this insert in this scope, which is how the new key reaches the
        ' caller.
        sqlCommand.Append(" select scope_identity()")

        ' Wraps the finished text in a text command, and the parameters are attached to it next.
        ' Every placeholder in the text needs a parameter of the same name.
        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        ' Every column is always bound. An empty nullable or a Nothing string becomes DBNull, so
        ' the column is stored as NULL rather than left out of the statement.
        If b_agentclientnominee.AgentClientId.HasValue Then
            paramValue = b_agentclientnominee.AgentClientId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("AgentClientId"), DbType.Int32, paramValue)

        If b_agentclientnominee.SrNo.HasValue Then
            paramValue = b_agentclientnominee.SrNo
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("SrNo"), DbType.Int32, paramValue)

        If b_agentclientnominee.Name1 IsNot Nothing Then
            paramValue = b_agentclientnominee.Name1
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Name1"), DbType.String, paramValue)

        If b_agentclientnominee.Name2 IsNot Nothing Then
            paramValue = b_agentclientnominee.Name2
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Name2"), DbType.String, paramValue)

        If b_agentclientnominee.Name3 IsNot Nothing Then
            paramValue = b_agentclientnominee.Name3
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Name3"), DbType.String, paramValue)

        If b_agentclientnominee.AddressId.HasValue Then
            paramValue = b_agentclientnominee.AddressId
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("AddressId"), DbType.Int32, paramValue)

        ' Date columns also treat DateTime.MinValue as having no value and store NULL. The integer
        ' and decimal columns in this method have no such sentinel, so an Integer.MinValue is
        ' written as is.
        If b_agentclientnominee.DateOfBirth.HasValue AndAlso b_agentclientnominee.DateOfBirth.Value <> DateTime.MinValue Then
            paramValue = b_agentclientnominee.DateOfBirth
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("DateOfBirth"), DbType.DateTime, paramValue)

        If b_agentclientnominee.Percentage.HasValue Then
            paramValue = b_agentclientnominee.Percentage
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Percentage"), DbType.Decimal, paramValue)

        If b_agentclientnominee.Witness1 IsNot Nothing Then
            paramValue = b_agentclientnominee.Witness1
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Witness1"), DbType.String, paramValue)

        If b_agentclientnominee.Witness2 IsNot Nothing Then
            paramValue = b_agentclientnominee.Witness2
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Witness2"), DbType.String, paramValue)

        If b_agentclientnominee.RelationCode.HasValue Then
            paramValue = b_agentclientnominee.RelationCode
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("RelationCode"), DbType.Int32, paramValue)

        If b_agentclientnominee.CreatedBy.HasValue Then
            paramValue = b_agentclientnominee.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If b_agentclientnominee.CreatedOn.HasValue AndAlso b_agentclientnominee.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = b_agentclientnominee.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If b_agentclientnominee.LastModifiedBy.HasValue Then
            paramValue = b_agentclientnominee.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If b_agentclientnominee.LastModifiedOn.HasValue AndAlso b_agentclientnominee.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = b_agentclientnominee.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        ' ExecuteScalar returns the first column of the first result, here the scope_identity()
        ' value. CInt converts it into the ByRef id.
        Try
            ' Without a transaction, the Database object supplies the connection itself. With one,
            ' the command runs on the transaction's connection and joins the caller's unit of
            ' work.
            If transaction Is Nothing Then
                AgentClientNomineeId = CInt(database.ExecuteScalar(dbCommand))
            Else
                AgentClientNomineeId = CInt(database.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this method owns is closed here. When a transaction was passed,
            ' its connection belongs to the caller, who still needs it to commit or roll back.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the b_AgentClientNominee table.
    ''' </summary>
    ''' <param name="b_agentclientnominee">b_AgentClientNominee record to update.</param>	
    Public Overloads Shared Function Update(ByVal b_agentclientnominee As b_AgentClientNominee) As Integer
        ' All Update overloads forward to the four-argument version. A Nothing or empty criteria
        ' matches the row by the record's AgentClientNomineeId; otherwise the criteria text
        ' selects the rows and the key is ignored. Each returns the number of rows affected.
        Return Update(b_agentclientnominee, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based update inside the caller's transaction on the default connection. The change is
    ''' permanent only when the caller commits.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal transaction As DbTransaction) As Integer
        Return Update(b_agentclientnominee, Nothing, transaction, String.Empty)
    End Function

    Public Overloads Shared Function Update(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_agentclientnominee, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' With criteria, the same set of field values is written to every matching row. That may be
    ''' many rows or none.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal criteria As String) As Integer
        Return Update(b_agentclientnominee, criteria, Nothing, String.Empty)
    End Function

    Public Overloads Shared Function Update(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_agentclientnominee, criteria, Nothing, connectionStringName)
    End Function

    Public Overloads Shared Function Update(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_agentclientnominee, criteria, transaction, String.Empty)
    End Function

    Public Overloads Shared Function Update(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder

        ' Builds only the SET list, adding a column only when its nullable has a value or its
        ' string is not Nothing. Unset properties therefore leave their columns unchanged. For
        ' example, with only Name1 and LastModifiedOn set, the list becomes "Name1 = @Name1,
        ' LastModifiedOn = @LastModifiedOn".
        If b_agentclientnominee.AgentClientId.HasValue Then
            ' A separator goes before every column except the first, so the list never starts or
            ' ends with a comma.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("AgentClientId = {0}", database.BuildParameterName("AgentClientId"))
        End If

        If b_agentclientnominee.SrNo.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("SrNo = {0}", database.BuildParameterName("SrNo"))
        End If

        If b_agentclientnominee.Name1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Name1 = {0}", database.BuildParameterName("Name1"))
        End If

        If b_agentclientnominee.Name2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Name2 = {0}", database.BuildParameterName("Name2"))
        End If

        If b_agentclientnominee.Name3 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Name3 = {0}", database.BuildParameterName("Name3"))
        End If

        If b_agentclientnominee.AddressId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("AddressId = {0}", database.BuildParameterName("AddressId"))
        End If

        ' Here DateTime.MinValue still counts as set, so the column is included. The parameter
        ' block below turns that value into NULL.
        If b_agentclientnominee.DateOfBirth.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("DateOfBirth = {0}", database.BuildParameterName("DateOfBirth"))
        End If

        If b_agentclientnominee.Percentage.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Percentage = {0}", database.BuildParameterName("Percentage"))
        End If

        If b_agentclientnominee.Witness1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Witness1 = {0}", database.BuildParameterName("Witness1"))
        End If

        If b_agentclientnominee.Witness2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Witness2 = {0}", database.BuildParameterName("Witness2"))
        End If

        If b_agentclientnominee.RelationCode.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("RelationCode = {0}", database.BuildParameterName("RelationCode"))
        End If

        If b_agentclientnominee.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If

        If b_agentclientnominee.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If

        If b_agentclientnominee.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
        End If

        If b_agentclientnominee.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
        End If

        ' When no property was set there is nothing to update. The method returns 0 without
        ' creating a command or touching the database.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' A key-based update uses a parameter for AgentClientNomineeId. Criteria is appended as
        ' raw SQL text after "where", so it must be a complete predicate over this table's
        ' columns, for example "AgentClientId = 7".
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  AgentClientNomineeId = {0}", database.BuildParameterName("AgentClientNomineeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set " prefix is added only after the emptiness check, because that check
        ' relies on the builder holding just the SET list. A typical result is "update
        ' b_AgentClientNominee set Name1 = @Name1  where  AgentClientNomineeId =
        ' @AgentClientNomineeId".
        sqlCommand.Insert(0, "update b_AgentClientNominee set ")

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under exactly the conditions that put each column into the SET
        ' list. This gives every placeholder in the text one matching parameter.
        If b_agentclientnominee.AgentClientId.HasValue Then
            ' Integer.MinValue acts as an explicit request to set the column to NULL: the column
            ' stays in the SET list but receives DBNull. This is how Update clears a nullable
            ' column, since an empty nullable leaves it untouched.
            If b_agentclientnominee.AgentClientId.Value = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("AgentClientId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("AgentClientId"), DbType.Int32, b_agentclientnominee.AgentClientId)
            End If
        End If

        If b_agentclientnominee.SrNo.HasValue Then
            If b_agentclientnominee.SrNo.Value = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("SrNo"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("SrNo"), DbType.Int32, b_agentclientnominee.SrNo)
            End If
        End If

        ' Strings have no NULL sentinel here. A Nothing string skips the column, and any other
        ' value, including an empty string, is written as is.
        If b_agentclientnominee.Name1 IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("Name1"), DbType.String, b_agentclientnominee.Name1)
        End If

        If b_agentclientnominee.Name2 IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("Name2"), DbType.String, b_agentclientnominee.Name2)
        End If

        If b_agentclientnominee.Name3 IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("Name3"), DbType.String, b_agentclientnominee.Name3)
        End If

        If b_agentclientnominee.AddressId.HasValue Then
            If b_agentclientnominee.AddressId.Value = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("AddressId"), DbType.Int32, b_agentclientnominee.AddressId)
            End If
        End If

        If b_agentclientnominee.DateOfBirth.HasValue Then
            If b_agentclientnominee.DateOfBirth.Value = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("DateOfBirth"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("DateOfBirth"), DbType.DateTime, b_agentclientnominee.DateOfBirth)
            End If
        End If

        ' Decimal.MinValue makes the same request for Percentage: the column is kept in the SET
        ' list and receives DBNull.
        If b_agentclientnominee.Percentage.HasValue Then
            If b_agentclientnominee.Percentage.Value = Decimal.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("Percentage"), DbType.Decimal, b_agentclientnominee.Percentage)
            End If
        End If

        If b_agentclientnominee.Witness1 IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("Witness1"), DbType.String, b_agentclientnominee.Witness1)
        End If

        If b_agentclientnominee.Witness2 IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("Witness2"), DbType.String, b_agentclientnominee.Witness2)
        End If

        If b_agentclientnominee.RelationCode.HasValue Then
            If b_agentclientnominee.RelationCode.Value = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("RelationCode"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("RelationCode"), DbType.Int32, b_agentclientnominee.RelationCode)
            End If
        End If

        If b_agentclientnominee.CreatedBy.HasValue Then
            If b_agentclientnominee.CreatedBy.Value = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, b_agentclientnominee.CreatedBy)
            End If
        End If

        If b_agentclientnominee.CreatedOn.HasValue Then
            If b_agentclientnominee.CreatedOn.Value = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, b_agentclientnominee.CreatedOn)
            End If
        End If

        If b_agentclientnominee.LastModifiedBy.HasValue Then
            If b_agentclientnominee.LastModifiedBy.Value = Integer.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, b_agentclientnominee.LastModifiedBy)
            End If
        End If

        If b_agentclientnominee.LastModifiedOn.HasValue Then
            If b_agentclientnominee.LastModifiedOn.Value = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_agentclientnominee.LastModifiedOn)
            End If
        End If

        ' The key parameter is added only when the text contains its placeholder, that is, when
        ' there is no criteria. The record's AgentClientNomineeId then selects the single row to
        ' change.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("AgentClientNomineeId"), DbType.Int32, b_agentclientnominee.AgentClientNomineeId)

        End If

        ' ExecuteNonQuery returns the affected row count, which becomes the method's result. A
        ' result of 0 means no row matched the key or the criteria.
        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Deletes records from the b_AgentClientNominee table by primary key or by criteria.
    ''' </summary>
    ''' <param name="b_agentclientnominee">b_AgentClientNominee record to delete.</param>
    Public Overloads Shared Function Delete(ByVal b_agentclientnominee As b_AgentClientNominee) As Integer
        ' Overloads that take a record delete by its AgentClientNomineeId. Criteria-only overloads
        ' pass Nothing for the record, so they need a non-empty criteria, because the key branch
        ' reads the record's id.
        Return Delete(b_agentclientnominee, Nothing, Nothing, String.Empty)
    End Function

    Public Overloads Shared Function Delete(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_agentclientnominee, Nothing, transaction, String.Empty)
    End Function

    Public Overloads Shared Function Delete(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_agentclientnominee, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Delete("AgentClientId = 5") runs "delete from b_AgentClientNominee where AgentClientId = 5"
    ''' and returns how many rows were removed.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    Public Overloads Shared Function Delete(ByVal b_agentclientnominee As b_AgentClientNominee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder

        sqlCommand.AppendFormat("delete from b_AgentClientNominee")

        ' The where clause is either the parameterized key or the raw criteria text. No path
        ' builds a delete without a where clause.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where AgentClientNomineeId =  {0}", database.BuildParameterName("AgentClientNomineeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        ' Mirrors the choice above, so the key parameter exists exactly when its placeholder does.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("AgentClientNomineeId"), DbType.Int32, b_agentclientnominee.AgentClientNomineeId)
        End If

        ' The result is the number of deleted rows. When a transaction was passed, the delete
        ' stays uncommitted until the caller commits.
        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Retrieves records from the b_AgentClientNominee table that match the criteria.
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_AgentClientNominee)
        ' "select *" returns every column, which BuildList then reads by name. Criteria, when
        ' present, is appended as raw SQL text after "where".
        Dim sqlCommand As String = "select * from b_AgentClientNominee"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand &= " where " & criteria
        End If
        
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        ' Declared before Try so that the Finally block can close the reader even when
        ' ExecuteReader or BuildList throws.
        Dim dr As IDataReader = Nothing

        Try
            ' BuildList reads the whole reader before it is closed. The returned list therefore
            ' holds plain objects that need no open reader.
            dr = database.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dr)
        Catch ex As Exception
            Throw ex
        Finally
            ' dr is still Nothing when ExecuteReader itself failed, hence the check before
            ' closing.
            If Not (dr Is Nothing) Then
                If Not dr.IsClosed Then
                    dr.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' With no criteria and the default connection, every row of the table is returned.
    ''' </summary>
    Public Overloads Shared Function Retrieve() As List(Of b_AgentClientNominee)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_AgentClientNominee)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the criteria from the integer key: id 42 gives "select * from b_AgentClientNominee
    ''' where AgentClientNomineeId = 42". Returns Nothing when no row matches, otherwise the first
    ''' entry of the list.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal AgentClientNomineeId As Integer, ByVal connectionStringName As String) As b_AgentClientNominee
        Dim b_agentclientnomineeList As List(Of b_AgentClientNominee) = Retrieve(String.Format("AgentClientNomineeId = {0}", AgentClientNomineeId), connectionStringName)

        If b_agentclientnomineeList.Count = 0 Then
            Return Nothing
        End If

        Return b_agentclientnomineeList(0)

    End Function

    Overloads Shared Function RetrieveByKey(ByVal AgentClientNomineeId As Integer) As b_AgentClientNominee
        Return RetrieveByKey(AgentClientNomineeId, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a collection of b_AgentClientNominee objects from records in the b_AgentClientNominee table.
    ''' </summary>
    ''' <param name="dataReader"></param>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_AgentClientNominee)

        ' Reads rows until Read returns False. An empty reader yields an empty list, not Nothing.
        Dim b_agentclientnomineeList As New List(Of b_AgentClientNominee)

        While dataReader.Read()
			' Creates a fresh object for each row, so list entries are independent. Columns that
			' are NULL keep the value a newly constructed b_AgentClientNominee has.
			Dim b_agentclientnominee As New b_AgentClientNominee()

            ' Each column is looked up by name and converted with CInt, CStr, CDate or CDec only
            ' when it is not DBNull. The result set must contain every column named here.
            If Not IsDBNull(dataReader("AgentClientNomineeId")) Then b_agentclientnominee.AgentClientNomineeId = CInt(dataReader("AgentClientNomineeId"))
            If Not IsDBNull(dataReader("AgentClientId")) Then b_agentclientnominee.AgentClientId = CInt(dataReader("AgentClientId"))
            If Not IsDBNull(dataReader("SrNo")) Then b_agentclientnominee.SrNo = CInt(dataReader("SrNo"))
            If Not IsDBNull(dataReader("Name1")) Then b_agentclientnominee.Name1 = CStr(dataReader("Name1"))
            If Not IsDBNull(dataReader("Name2")) Then b_agentclientnominee.Name2 = CStr(dataReader("Name2"))
            If Not IsDBNull(dataReader("Name3")) Then b_agentclientnominee.Name3 = CStr(dataReader("Name3"))
            If Not IsDBNull(dataReader("AddressId")) Then b_agentclientnominee.AddressId = CInt(dataReader("AddressId"))
            If Not IsDBNull(dataReader("DateOfBirth")) Then b_agentclientnominee.DateOfBirth = CDate(dataReader("DateOfBirth"))
            If Not IsDBNull(dataReader("Percentage")) Then b_agentclientnominee.Percentage = CDec(dataReader("Percentage"))
            If Not IsDBNull(dataReader("Witness1")) Then b_agentclientnominee.Witness1 = CStr(dataReader("Witness1"))
            If Not IsDBNull(dataReader("Witness2")) Then b_agentclientnominee.Witness2 = CStr(dataReader("Witness2"))
            If Not IsDBNull(dataReader("RelationCode")) Then b_agentclientnominee.RelationCode = CInt(dataReader("RelationCode"))
            If Not IsDBNull(dataReader("CreatedBy")) Then b_agentclientnominee.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then b_agentclientnominee.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifiedBy")) Then b_agentclientnominee.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            If Not IsDBNull(dataReader("LastModifiedOn")) Then b_agentclientnominee.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

            ' Entries are added in reader order. Without an order by in the criteria, the query
            ' gives no guaranteed row order.
            b_agentclientnomineeList.Add(b_agentclientnominee)
        End While

        Return b_agentclientnomineeList

    End Function

    ''' <summary>
    ''' This method is used when you already have a table and want to fill it in to Business objects
    ''' </summary>
    ''' <param name="dt">Datatable source from where you have to populate the objects</param>
    ''' <returns>List of Business objects </returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_AgentClientNominee)
        ' Unlike BuildList, an empty table returns Nothing rather than an empty list, so callers
        ' must check for Nothing.
        If dt.Rows.Count = 0 Then Return Nothing

        Dim b_AgentClientNomineeList As New List(Of b_AgentClientNominee)
        ' This first instance only supplies the type for GetProperties. The property array is
        ' fetched once and reused for every row.
        Dim b_AgentClientNominee As New b_AgentClientNominee
        Dim properties As Reflection.PropertyInfo() = b_AgentClientNominee.GetType.GetProperties()
        Dim i As Integer
        Dim dr As DataRow

        For i = 0 To dt.Rows.Count - 1

            dr = dt.Rows(i)

            b_AgentClientNominee = New b_AgentClientNominee

            ' Every public property of the type must have a same-named column in dt, since
            ' dr(pi.Name) is read for each property. A DBNull cell sets the property to Nothing;
            ' otherwise the cell value is assigned as is, so its type must fit the property type.
            For Each pi As Reflection.PropertyInfo In properties
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(b_AgentClientNominee, Nothing, Nothing)
                Else
                    pi.SetValue(b_AgentClientNominee, dr(pi.Name), Nothing)
                End If
            Next

            b_AgentClientNomineeList.Add(b_AgentClientNominee)

           
        Next i
         
        b_AgentClientNominee = Nothing
        properties = Nothing

        Return b_AgentClientNomineeList

    End Function

    ''' <summary>
    ''' this method is used to convert a generic list of object of Business objects to a datatable 
    ''' </summary>
    ''' <param name="b_agentclientnomineeList">List of Object to be filled in datatable </param>
    ''' <returns>Datatable filled with records from list </returns>
    Public Shared Function ToDataTable(ByVal b_agentclientnomineeList As List(Of b_AgentClientNominee)) As DataTable
        ' An empty list returns Nothing instead of an empty table. Columns come from the runtime
        ' type of the first element.
        If b_agentclientnomineeList.Count = 0 Then Return Nothing

        Dim b_AgentClientNominee As b_AgentClientNominee
        Dim dr As DataRow
        Dim properties As Reflection.PropertyInfo() = b_AgentClientNomineeList(0).GetType.GetProperties()
        ' The table starts with no columns or rows. Both are added below from the property array.
        Dim dt As New DataTable
        Dim i As Integer = 0

        ' Adds one DataColumn per public property, in the order GetProperties returns them. The
        ' row loop later fills these columns by the same property names.
        While i < properties.Length
            Dim pinfo As Reflection.PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable types, so a generic property type is unwrapped
            ' to its type argument by parsing its name. For example, Nullable(Of Integer) prints
            ' as "System.Nullable`1[System.Int32]"; the substring from "[" is "[System.Int32]",
            ' and stripping the brackets leaves "System.Int32". Type.GetType then resolves it
            ' ignoring case, returning Nothing rather than throwing if the name is not found.
            If (pinfo.PropertyType.IsGenericType) Then
                Dim str As String
                str = pinfo.PropertyType.ToString
                str = str.Substring(str.IndexOf("["))
                str = str.Replace("[", "").Replace("]", "")
                dt.Columns.Add(New DataColumn(pinfo.Name, Type.[GetType](str, False, True)))
            Else
                dt.Columns.Add(New DataColumn(pinfo.Name, pinfo.PropertyType))
            End If
            i = i + 1
        End While

        i = 0
        While i < b_agentclientnomineeList.Count
            b_AgentClientNominee = b_agentclientnomineeList(i)
            dr = dt.NewRow
            ' A property value of Nothing, such as an empty nullable or a Nothing string, becomes
            ' DBNull in the row. Any other value is stored in the column of the same name.
            For Each pi As Reflection.PropertyInfo In properties
                If pi.GetValue(b_AgentClientNominee, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(b_AgentClientNominee, Nothing)
                End If
            Next pi
            ' NewRow only creates a row with the table's schema. It becomes part of the table only
            ' when Rows.Add is called after the loop has filled it.
            dt.Rows.Add(dr)
            i = i + 1
        End While
         
        dr = Nothing
        properties = Nothing

        Return dt
    End Function

End Class

End Namespace
