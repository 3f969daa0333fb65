#Region "Namespace Reference"

Option Strict On
Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer
''' <summary>
''' Static data access for the x_Litigation table. Every public method opens a Database from a
''' connection string name, or from ConfigManager.ConnectionStringName when the name is empty. It
''' builds plain SQL text and runs it either on its own connection or inside a DbTransaction the
''' caller supplies. Rows cross the boundary as x_Litigation objects whose nullable properties map
''' one to one onto the table's columns, with CaseSuitId as the key.
''' </summary>
Public Class x_LitigationDalc
#Region "Insert Methods"

    ''' <summary>
    ''' Each shorter Insert overload forwards to the four-argument version. It passes Nothing for
    ''' the transaction and String.Empty for the connection name, which the main overload reads as
    ''' "use the configured default".
    ''' </summary>
    Public Shared Sub Insert(ByVal x_litigation As x_Litigation)

        ' The generated key is written into this local and then dropped, because this overload
        ' gives the caller no way to receive it.
        Dim CaseSuitId As Integer = 0
        Insert(x_litigation, Nothing, String.Empty, CaseSuitId)

    End Sub

    Public Shared Sub Insert(ByVal x_litigation As x_Litigation, ByVal connectionStringName As String)

        Dim CaseSuitId As Integer = 0
        Insert(x_litigation, Nothing, connectionStringName, CaseSuitId)

    End Sub

    ''' <summary>
    ''' CaseSuitId is ByRef: after the call it holds the identity value the database assigned to the
    ''' new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_litigation As x_Litigation, ByRef CaseSuitId As Integer)
        Insert(x_litigation, Nothing, String.Empty, CaseSuitId)
    End Sub

    Public Shared Sub Insert(ByVal x_litigation As x_Litigation, ByVal connectionStringName As String, ByRef CaseSuitId As Integer)

        Insert(x_litigation, Nothing, connectionStringName, CaseSuitId)

    End Sub

    ''' <summary>
    ''' With a transaction, the insert joins the caller's transaction. The caller keeps ownership of
    ''' its connection, and the connection is not closed here.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_litigation As x_Litigation, ByVal transaction As DbTransaction, ByRef CaseSuitId As Integer)

        Insert(x_litigation, transaction, String.Empty, CaseSuitId)

    End Sub

    Public Shared Sub Insert(ByVal x_litigation As x_Litigation, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim CaseSuitId As Integer = 0
        Insert(x_litigation, transaction, connectionStringName, CaseSuitId)

    End Sub

    Public Shared Sub Insert(ByVal x_litigation As x_Litigation, ByVal transaction As DbTransaction)

        Dim CaseSuitId As Integer = 0
        Insert(x_litigation, transaction, String.Empty, CaseSuitId)

    End Sub

    ''' <summary>
    ''' Core insert. It builds one parameterised insert that lists all thirteen non-key columns,
    ''' leaving CaseSuitId for the database to generate, and appends a scope_identity select. The
    ''' new key comes back through CaseSuitId. Every column is always sent, and a property that is
    ''' Nothing is stored as NULL.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_litigation As x_Litigation, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CaseSuitId As Integer)

        Dim db As Database
        ' An empty or Nothing name selects the configured default. Any other name must exist in
        ' configuration for DatabaseFactory to resolve it.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into x_Litigation(")

        ' The column list and the placeholder list below must keep the same order and count.
        ' Adding a column means adding it here, in the values list, and as a parameter further
        ' down.
        sqlCommand.Append("[PmiEdlDetailId], [AccountId], [PartyName], [Remarks], [CourtId], [Amount], [ClosedOn], [ClosureRemarks], [ClosedBy], [CreatedBy], [CreatedOn], [LastModifiedBy]" & _
", [LastModifiedOn]")
        sqlCommand.Append(") values( ")

        ' BuildParameterName adds the provider's prefix, so on SQL Server the text becomes
        ' "values( @PmiEdlDetailId,@AccountId,...". The same call is used when adding parameters,
        ' so placeholder and parameter names always match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("PmiEdlDetailId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PartyName"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CourtId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Amount"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ClosedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ClosureRemarks"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ClosedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))

        sqlCommand.Append(")")

        ' Select command which returns the last identity key for identity columns
        sqlCommand.Append(" select scope_identity()")

        ' The insert and the select run as one batch. The insert returns no rows, so ExecuteScalar
        ' yields the first column of the select: the identity produced in this scope.
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        Dim paramValue As Object

        ' Nothing becomes DBNull so the column is stored as NULL. paramValue is reused for every
        ' column and is assigned in both branches each time, so no earlier value carries over.
        If x_litigation.PmiEdlDetailId IsNot Nothing Then
            paramValue = x_litigation.PmiEdlDetailId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PmiEdlDetailId"), DbType.Int32, paramValue)

        If x_litigation.AccountId IsNot Nothing Then
            paramValue = x_litigation.AccountId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)

        If x_litigation.PartyName IsNot Nothing Then
            paramValue = x_litigation.PartyName
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PartyName"), DbType.String, paramValue)

        If x_litigation.Remarks IsNot Nothing Then
            paramValue = x_litigation.Remarks
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, paramValue)

        If x_litigation.CourtId IsNot Nothing Then
            paramValue = x_litigation.CourtId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CourtId"), DbType.Int32, paramValue)

        If x_litigation.Amount IsNot Nothing Then
            paramValue = x_litigation.Amount
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, paramValue)

        ' Date columns also treat DateTime.MinValue as unset and store NULL, for example a
        ' default-initialised date. Only the dates get this rule here: an Integer.MinValue in an
        ' Int32 field or a Decimal.MinValue in Amount is written as that number, unlike in Update.
        If x_litigation.ClosedOn IsNot Nothing AndAlso x_litigation.ClosedOn.Value <> DateTime.MinValue Then
            paramValue = x_litigation.ClosedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ClosedOn"), DbType.DateTime, paramValue)

        If x_litigation.ClosureRemarks IsNot Nothing Then
            paramValue = x_litigation.ClosureRemarks
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ClosureRemarks"), DbType.String, paramValue)

        If x_litigation.ClosedBy IsNot Nothing Then
            paramValue = x_litigation.ClosedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ClosedBy"), DbType.Int32, paramValue)

        If x_litigation.CreatedBy IsNot Nothing Then
            paramValue = x_litigation.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If x_litigation.CreatedOn IsNot Nothing AndAlso x_litigation.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = x_litigation.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If x_litigation.LastModifiedBy IsNot Nothing Then
            paramValue = x_litigation.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If x_litigation.LastModifiedOn IsNot Nothing AndAlso x_litigation.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = x_litigation.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try

            If transaction Is Nothing Then
                ' scope_identity comes back as a numeric value, and CInt narrows it to Integer.
                ' The result reaches the caller through the ByRef argument.
                CaseSuitId = CInt(db.ExecuteScalar(cmd))
            Else
                CaseSuitId = CInt(db.ExecuteScalar(cmd, transaction))
            End If

        Catch ex As Exception
            ' Rethrows so the caller sees the database error; nothing is caught or retried here.
            Throw ex
        Finally
            ' The connection is closed only when this method owned it. A transaction's connection
            ' must stay open so the caller can commit or roll back.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region


#Region "Update Methods"

    ''' <summary>
    ''' These Update overloads forward to the four-argument version. The ones without criteria
    ''' update the single row whose CaseSuitId matches the entity.
    ''' </summary>
    Public Shared Function Update(ByVal x_litigation As x_Litigation) As Integer

        Return Update(x_litigation, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal x_litigation As x_Litigation, ByVal transaction As DbTransaction) As Integer

        Return Update(x_litigation, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Update(ByVal x_litigation As x_Litigation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(x_litigation, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' With criteria, the WHERE text is taken verbatim from the caller and every matching row gets
    ''' the same values. The entity's CaseSuitId is ignored in that case.
    ''' </summary>
    Public Shared Function Update(ByVal x_litigation As x_Litigation, ByVal criteria As String) As Integer

        Return Update(x_litigation, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal x_litigation As x_Litigation, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(x_litigation, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Update(ByVal x_litigation As x_Litigation, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(x_litigation, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Partial update: only properties that are not Nothing appear in the SET list, so a Nothing
    ''' property leaves its column unchanged. To write NULL, set the property to its type's MinValue
    ''' sentinel (dates, integers, Amount). Strings have no such sentinel. Returns the rows
    ''' affected, or 0 without touching the database when nothing is set.
    ''' </summary>
    Public Shared Function Update(ByVal x_litigation As x_Litigation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder()

        ' The SET list is built before the "update ... set" prefix exists, so an empty builder
        ' means "first assignment" and no comma is written. That is why the prefix is inserted at
        ' position 0 only after all assignments are added.
        If x_litigation.PmiEdlDetailId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PmiEdlDetailId = {0}", db.BuildParameterName("PmiEdlDetailId"))
        End If


        If x_litigation.AccountId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If


        If x_litigation.PartyName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PartyName = {0}", db.BuildParameterName("PartyName"))
        End If


        If x_litigation.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If


        If x_litigation.CourtId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CourtId = {0}", db.BuildParameterName("CourtId"))
        End If


        If x_litigation.Amount IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If


        If x_litigation.ClosedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ClosedOn = {0}", db.BuildParameterName("ClosedOn"))
        End If


        If x_litigation.ClosureRemarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ClosureRemarks = {0}", db.BuildParameterName("ClosureRemarks"))
        End If


        If x_litigation.ClosedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ClosedBy = {0}", db.BuildParameterName("ClosedBy"))
        End If


        If x_litigation.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If


        If x_litigation.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If


        If x_litigation.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If


        If x_litigation.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        ' No property set means no SET clause, so the method returns 0 instead of sending an
        ' incomplete statement.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Example: with only PartyName and Amount set and no criteria, the text becomes "PartyName
        ' = @PartyName, Amount = @Amount  where  CaseSuitId = @CaseSuitId" before the prefix is
        ' added.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  CaseSuitId = {0}", db.BuildParameterName("CaseSuitId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' Adding the prefix last keeps the emptiness checks above working; the final text starts
        ' "update x_Litigation set PartyName = ...".
        sqlCommand.Insert(0, "update x_Litigation set ")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under exactly the same IsNot Nothing conditions as the SET clauses
        ' above. If the two lists diverge, the command ends up with a placeholder that has no
        ' value, or with a spare parameter.
        If x_litigation.PmiEdlDetailId IsNot Nothing Then
            ' Integer.MinValue is the sentinel for "set this column to NULL"; any other value is
            ' written as is.
            If x_litigation.PmiEdlDetailId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PmiEdlDetailId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PmiEdlDetailId"), DbType.Int32, x_litigation.PmiEdlDetailId)
            End If
        End If


        If x_litigation.AccountId IsNot Nothing Then
            If x_litigation.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, x_litigation.AccountId)
            End If
        End If


        ' Strings have no null sentinel: any value that is not Nothing, including an empty string,
        ' is written as given.
        If x_litigation.PartyName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("PartyName"), DbType.String, x_litigation.PartyName)
        End If


        If x_litigation.Remarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, x_litigation.Remarks)
        End If


        If x_litigation.CourtId IsNot Nothing Then
            If x_litigation.CourtId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CourtId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CourtId"), DbType.Int32, x_litigation.CourtId)
            End If
        End If


        ' Amount uses Decimal.MinValue as its NULL sentinel, matching the integer and date
        ' columns.
        If x_litigation.Amount IsNot Nothing Then
            If x_litigation.Amount.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, x_litigation.Amount)
            End If
        End If


        If x_litigation.ClosedOn IsNot Nothing Then
            If x_litigation.ClosedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ClosedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ClosedOn"), DbType.DateTime, x_litigation.ClosedOn)
            End If
        End If


        If x_litigation.ClosureRemarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ClosureRemarks"), DbType.String, x_litigation.ClosureRemarks)
        End If


        If x_litigation.ClosedBy IsNot Nothing Then
            If x_litigation.ClosedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ClosedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ClosedBy"), DbType.Int32, x_litigation.ClosedBy)
            End If
        End If


        If x_litigation.CreatedBy IsNot Nothing Then
            If x_litigation.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_litigation.CreatedBy)
            End If
        End If


        If x_litigation.CreatedOn IsNot Nothing Then
            If x_litigation.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_litigation.CreatedOn)
            End If
        End If


        If x_litigation.LastModifiedBy IsNot Nothing Then
            If x_litigation.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_litigation.LastModifiedBy)
            End If
        End If


        If x_litigation.LastModifiedOn IsNot Nothing Then
            If x_litigation.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_litigation.LastModifiedOn)
            End If
        End If

        ' The key parameter exists only in the default WHERE clause, so it is added only when no
        ' criteria replaced that clause.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("CaseSuitId"), DbType.Int32, x_litigation.CaseSuitId)
        End If

        Try

            ' Returns the affected row count from ExecuteNonQuery; 0 means no row matched the key
            ' or criteria.
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' These Delete overloads take an entity and remove the row whose key equals the entity's
    ''' CaseSuitId.
    ''' </summary>
    Public Shared Function Delete(ByVal x_litigation As x_Litigation) As Integer

        Return Delete(x_litigation, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal x_litigation As x_Litigation, ByVal transaction As DbTransaction) As Integer

        Return Delete(x_litigation, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal x_litigation As x_Litigation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(x_litigation, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Criteria-only overloads pass Nothing as the entity, so criteria must be non-empty. An empty
    ''' string makes the main overload read CaseSuitId from Nothing and fail.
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
    ''' Deletes by key when criteria is empty, in which case the entity is required. Otherwise it
    ''' deletes by the caller's verbatim WHERE text and ignores the entity. Returns the number of
    ''' rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal x_litigation As x_Litigation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder()

        sqlCommand.AppendFormat("delete from x_Litigation")

        ' Example: an entity with CaseSuitId 42 runs "delete from x_Litigation where CaseSuitId =
        ' @CaseSuitId" with the parameter set to 42. Delete("CourtId = 3") runs "delete from
        ' x_Litigation where CourtId = 3".
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where CaseSuitId =  {0}", db.BuildParameterName("CaseSuitId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Uses the same condition as the clause choice above, so the key placeholder always
        ' receives a value.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("CaseSuitId"), DbType.Int32, x_litigation.CaseSuitId)
        End If

        Try

            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Reads every column of the matching rows into a list; an empty or Nothing criteria returns
    ''' the whole table. Criteria is appended as raw SQL after " where ". Returns an empty list, not
    ''' Nothing, when no row matches.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_Litigation)

        Dim sqlCommand As String = "select * from x_Litigation"
        If Not (String.IsNullOrEmpty(criteria)) Then
            sqlCommand += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As IDataReader = Nothing
        Try

            ' This ExecuteReader overload takes text with no parameters, so every value must
            ' already be written inside criteria.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

            ' BuildList reads the reader to its end before returning, so closing the reader in
            ' Finally afterwards loses no rows.
            Return BuildList(dataReader)

        Catch ex As Exception

            Throw ex

        Finally
            ' dataReader stays Nothing if ExecuteReader itself threw. The check keeps a second
            ' exception from hiding the first.
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of x_Litigation)

        Dim x_litigationList As List(Of x_Litigation) = Retrieve(String.Empty, String.Empty)
        Return x_litigationList
    End Function


    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_Litigation)

        Dim x_litigationLists As List(Of x_Litigation) = Retrieve(criteria, String.Empty)
        Return x_litigationLists
    End Function


    ''' <summary>
    ''' Formats the key into the criteria: 42 gives "select * from x_Litigation where CaseSuitId =
    ''' 42". Returns the first row, or Nothing when the key does not exist.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal casesuitid As Integer, ByVal connectionStringName As String) As x_Litigation


        Dim x_litigationlist As List(Of x_Litigation) = Retrieve(String.Format("CaseSuitId = {0}", casesuitid), connectionStringName)
        ' Nothing signals "not found", so callers must check the result before using it.
        If x_litigationlist.Count = 0 Then
            Return Nothing
        End If
        Return x_litigationlist(0)
    End Function


    Public Shared Function RetrieveByKey(ByVal casesuitid As Integer) As x_Litigation

        Dim x_litigation As x_Litigation = RetrieveByKey(casesuitid, String.Empty)
        Return x_litigation
    End Function


#End Region

#Region "To List of Objects"

    ''' <summary>
    ''' Maps each reader row to a new x_Litigation, reading columns by name, so the reader must
    ''' expose all fourteen columns, as select * does. A NULL column leaves that property at the new
    ''' object's default. The reader is advanced to its end but not closed here.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_Litigation)

        Dim x_litigationList As New List(Of x_Litigation)

        Dim x_litigation As x_Litigation
        While dataReader.Read()
            x_litigation = New x_Litigation
            ' The IsDBNull guard is needed because converting DBNull to Integer, Decimal or
            ' DateTime with CType throws.
            If Not IsDBNull(dataReader("CaseSuitId")) Then
                x_litigation.CaseSuitId = CType(dataReader("CaseSuitId"), Integer)
            End If
            If Not IsDBNull(dataReader("PmiEdlDetailId")) Then
                x_litigation.PmiEdlDetailId = CType(dataReader("PmiEdlDetailId"), Integer)
            End If
            If Not IsDBNull(dataReader("AccountId")) Then
                x_litigation.AccountId = CType(dataReader("AccountId"), Integer)
            End If
            If Not IsDBNull(dataReader("PartyName")) Then
                x_litigation.PartyName = CType(dataReader("PartyName"), String)
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                x_litigation.Remarks = CType(dataReader("Remarks"), String)
            End If
            If Not IsDBNull(dataReader("CourtId")) Then
                x_litigation.CourtId = CType(dataReader("CourtId"), Integer)
            End If
            If Not IsDBNull(dataReader("Amount")) Then
                x_litigation.Amount = CType(dataReader("Amount"), Decimal)
            End If
            If Not IsDBNull(dataReader("ClosedOn")) Then
                x_litigation.ClosedOn = CType(dataReader("ClosedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("ClosureRemarks")) Then
                x_litigation.ClosureRemarks = CType(dataReader("ClosureRemarks"), String)
            End If
            If Not IsDBNull(dataReader("ClosedBy")) Then
                x_litigation.ClosedBy = CType(dataReader("ClosedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                x_litigation.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                x_litigation.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                x_litigation.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                x_litigation.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            x_litigationList.Add(x_litigation)
        End While
        Return x_litigationList
    End Function

#End Region

#Region "To DataTable"

    ''' <summary>
    ''' Fills each public property of x_Litigation from the column with the same name, by
    ''' reflection. The table needs a column for every property or the row indexer throws, and the
    ''' values must be assignable to the property types. Returns Nothing, not an empty list, for a
    ''' table with no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_Litigation)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If

        Dim x_litigationList As New List(Of x_Litigation)
        Dim x_litigation As New x_Litigation
        ' The property list is taken once from this first instance and reused for every row; the
        ' instance itself is replaced for each row.
        Dim propertyInfo() As PropertyInfo = x_litigation.GetType().GetProperties
        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            x_litigation = New x_Litigation()
            For Each prpInfo As PropertyInfo In propertyInfo
                ' DBNull becomes Nothing, which leaves a Nullable property empty.
                If dr(prpInfo.Name) Is DBNull.Value Then
                    prpInfo.SetValue(x_litigation, Nothing, Nothing)
                Else
                    prpInfo.SetValue(x_litigation, dr(prpInfo.Name), Nothing)
                End If
            Next

            x_litigationList.Add(x_litigation)
        Next

        x_litigation = Nothing
        propertyInfo = Nothing

        Return x_litigationList

    End Function


    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first element and one row per
    ''' list element. Returns Nothing for an empty list. Column names equal property names, so the
    ''' result can be fed back to ToListOfObjects.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_litigationList As List(Of x_Litigation)) As DataTable

        If (x_litigationList.Count = 0) Then
            Return Nothing
        End If

        Dim propertyInfo() As PropertyInfo
        propertyInfo = x_litigationList(0).GetType().GetProperties()

        Dim dt As New DataTable()
        Dim dr As DataRow

        Dim i As Integer = 0
        While i < propertyInfo.Length
            Dim prpInfo As PropertyInfo = propertyInfo(i)
            ' A DataColumn cannot be typed as Nullable(Of T). ToString of such a type gives, for
            ' example, "System.Nullable`1[System.Int32]". Taking the text from "[" and stripping
            ' the brackets leaves "System.Int32", which is resolved case-insensitively without
            ' throwing.
            If prpInfo.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prpInfo.Name, Type.GetType(prpInfo.PropertyType.ToString().Substring(prpInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prpInfo.Name, prpInfo.PropertyType))
            End If

            i = i + 1
        End While

        ' Rows are filled in list order, so row i of the table corresponds to element i of the
        ' list.
        i = 0
        While i < x_litigationList.Count

            Dim x_litigation As x_Litigation = x_litigationList(i)
            dr = dt.NewRow()
            For Each prpInfo As PropertyInfo In propertyInfo
                ' Nothing, including an empty Nullable, is stored as DBNull, the value DataRow
                ' cells use for missing data.
                If prpInfo.GetValue(x_litigation, Nothing) Is Nothing Then
                    dr(prpInfo.Name) = DBNull.Value
                Else
                    dr(prpInfo.Name) = prpInfo.GetValue(x_litigation, Nothing)
                End If
            Next

            dt.Rows.Add(dr)
            i = i + 1
        End While

        dr = Nothing
        propertyInfo = Nothing

        Return dt

    End Function

#End Region


End Class
End Namespace
