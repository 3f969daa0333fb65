Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Class rp_MappedRatioFormulaToGroupDalc.
''' </summary>
Public Class rp_MappedRatioFormulaToGroupDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Shortest insert form: uses the default connection and no transaction. The generated key is
    ''' written into a local variable and then discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup)
    Dim GroupRatioFormulaId As Integer = 0
        ' An empty connection name makes the full overload fall back to
        ' ConfigManager.ConnectionStringName.
        Insert(rp_mappedratioformulatogroup, Nothing, String.Empty,GroupRatioFormulaId)
    End Sub

    ''' <summary>
    ''' Runs the insert against the named connection. The generated key is written into a local
    ''' variable that the caller never sees.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal connectionStringName As String)
    Dim GroupRatioFormulaId As Integer = 0
        Insert(rp_mappedratioformulatogroup, Nothing, connectionStringName, GroupRatioFormulaId)
    End Sub

    ''' <summary>
    ''' Use this form when the caller needs the new row's key, which comes back through the ByRef
    ''' argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByRef GroupRatioFormulaId As Integer)
        Insert(rp_mappedratioformulatogroup, Nothing, String.Empty, GroupRatioFormulaId)
    End Sub

    ''' <summary>
    ''' Combines a named connection with returning the generated key through the ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal connectionStringName As String, ByRef GroupRatioFormulaId As Integer)
        Insert(rp_mappedratioformulatogroup, Nothing, connectionStringName, GroupRatioFormulaId)
    End Sub

    ''' <summary>
    ''' Enlists the insert in the caller's transaction and returns the key. The caller keeps
    ''' ownership of that transaction and must commit or roll it back.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal transaction As DbTransaction, ByRef GroupRatioFormulaId As Integer)
        Insert(rp_mappedratioformulatogroup, transaction, String.Empty, GroupRatioFormulaId)
    End Sub


    ''' <summary>
    ''' Passing a transaction together with a connection name still creates the Database from that
    ''' name, but the command runs on the transaction's connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
    Dim GroupRatioFormulaId As Integer = 0
        Insert(rp_mappedratioformulatogroup, transaction, connectionStringName, GroupRatioFormulaId)
    End Sub

       ''' <summary>
       ''' Enlists the insert in the caller's transaction and discards the generated key.
       ''' </summary>
       Public Shared Sub Insert(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal transaction As DbTransaction)
       Dim GroupRatioFormulaId As Integer = 0
        Insert(rp_mappedratioformulatogroup, transaction, String.Empty, GroupRatioFormulaId)
    End Sub
    ''' <summary>
    ''' Inserts a rp_MappedRatioFormulaToGroup object.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String,ByRef GroupRatioFormulaId As Integer)
        'Create an instance of Database class.
        Dim db As Database

        ' Check for the connection string name
        If String.IsNullOrEmpty(connectionStringName) Then
            ' A Nothing or empty name selects ConfigManager.ConnectionStringName. Any other name
            ' is resolved by DatabaseFactory.CreateDatabase against the configured connection
            ' strings.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the DbCommand.
        Dim cmd As DbCommand
        ' Reused for every parameter below. It holds either the property's value or DBNull.Value.
        Dim value As Object

        Dim sqlCmd As New StringBuilder()
        ' GroupRatioFormulaId is left out of the column list because the database generates it.
        ' The trailing select at the end of the batch reads it back.
        sqlCmd.Append("insert into rp_MappedRatioFormulaToGroup(")
        sqlCmd.Append("[GroupId], [RatioFormulaBuilderId], [CreatedOn], [CreatedBy], [LastModifyOn], [LastModifiedBy]")
        sqlCmd.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix (for SQL Server, "GroupId"
        ' becomes "@GroupId"). The same call is used when the parameters are added, so
        ' placeholders and parameter names always match.
        sqlCmd.AppendFormat("{0}", db.BuildParameterName("GroupId"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("RatioFormulaBuilderId"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifyOn"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCmd.Append(")")
        ' scope_identity() returns the identity generated by the insert in the same batch, so
        ' ExecuteScalar yields the new key rather than the result of the insert statement.
        sqlCmd.Append(" select scope_identity()")
        ' Only the command text is built here. Parameters are attached afterwards, in the same
        ' order as the columns.
        cmd = db.GetSqlStringCommand(sqlCmd.ToString())

        ' On insert, a property that is Nothing is written as SQL NULL. The parameter is still
        ' added, so every placeholder in the values list is bound.
        If rp_mappedratioformulatogroup.GroupId IsNot Nothing Then
            value = rp_mappedratioformulatogroup.GroupId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("GroupId"), DbType.Int32, value)

        If rp_mappedratioformulatogroup.RatioFormulaBuilderId IsNot Nothing Then
            value = rp_mappedratioformulatogroup.RatioFormulaBuilderId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, value)

        ' DateTime.MinValue is treated as "no date" and stored as NULL. The integer fields get no
        ' such sentinel here, so Integer.MinValue would be stored as is.
        If rp_mappedratioformulatogroup.CreatedOn IsNot Nothing AndAlso rp_mappedratioformulatogroup.CreatedOn.Value <> DateTime.MinValue Then
            value = rp_mappedratioformulatogroup.CreatedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

        If rp_mappedratioformulatogroup.CreatedBy IsNot Nothing Then
            value = rp_mappedratioformulatogroup.CreatedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

        ' LastModifyOn follows the same rule as CreatedOn: Nothing or DateTime.MinValue both
        ' become NULL.
        If rp_mappedratioformulatogroup.LastModifyOn IsNot Nothing AndAlso rp_mappedratioformulatogroup.LastModifyOn.Value <> DateTime.MinValue Then
            value = rp_mappedratioformulatogroup.LastModifyOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifyOn"), DbType.DateTime, value)

        If rp_mappedratioformulatogroup.LastModifiedBy IsNot Nothing Then
            value = rp_mappedratioformulatogroup.LastModifiedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

        Try
            If transaction Is Nothing Then
                ' With no transaction, the Database object opens and closes its own connection
                ' around the call. CInt converts the numeric identity value returned by
                ' scope_identity() to Integer.
                GroupRatioFormulaId = CInt(db.ExecuteScalar(cmd))
            Else
                ' With a transaction, the command runs on that transaction's connection, and the
                ' key is only permanent once the caller commits.
                GroupRatioFormulaId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied. A transaction's
            ' connection must stay open for the caller's later commands and for the commit.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub

#End Region
#Region "Update Methods"

    ''' <summary>
    ''' Update with no criteria matches the row by the object's GroupRatioFormulaId, using the
    ''' default connection and no transaction.
    ''' </summary>
    Public Shared Function Update(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup) As Integer
        Return Update(rp_mappedratioformulatogroup, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based update enlisted in the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal transaction As DbTransaction) As Integer
        Return Update(rp_mappedratioformulatogroup, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based update in a transaction, with the Database created from the given connection name.
    ''' </summary>
    Public Shared Function Update(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(rp_mappedratioformulatogroup, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' criteria is raw SQL text placed after "where" in place of the key filter, so one call can
    ''' update many rows.
    ''' </summary>
    Public Shared Function Update(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal criteria As String) As Integer
        Return Update(rp_mappedratioformulatogroup, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based update against a named connection, without a transaction.
    ''' </summary>
    Public Shared Function Update(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(rp_mappedratioformulatogroup, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based update enlisted in the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(rp_mappedratioformulatogroup, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a rp_MappedRatioFormulaToGroup object.
    ''' </summary>
    Public Shared Function Update(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        'Create an instance of Database class.
        Dim db As Database

        ' Check for the connection string name
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the DbCommand.
        Dim cmd As DbCommand

        ' The SET list is built first. The "update ... set" prefix is added only afterwards, once
        ' it is known whether any column is to be set.
        Dim sqlCmd As New StringBuilder()

        ' On update, a property that is Nothing means "leave this column unchanged", unlike insert
        ' where Nothing writes NULL. For example, with only GroupId = 5 and LastModifiedBy = 7
        ' set, the list becomes "GroupId = @GroupId, LastModifiedBy = @LastModifiedBy".
        If rp_mappedratioformulatogroup.GroupId IsNot Nothing Then
            ' A separator is written only when an earlier column has already been appended, so the
            ' list never starts with a comma.
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("GroupId = {0}", db.BuildParameterName("GroupId"))
        End If
        If rp_mappedratioformulatogroup.RatioFormulaBuilderId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("RatioFormulaBuilderId = {0}", db.BuildParameterName("RatioFormulaBuilderId"))
        End If
        If rp_mappedratioformulatogroup.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If rp_mappedratioformulatogroup.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If rp_mappedratioformulatogroup.LastModifyOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("LastModifyOn = {0}", db.BuildParameterName("LastModifyOn"))
        End If
        If rp_mappedratioformulatogroup.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        ' If every property is Nothing there is nothing to set. The method returns 0 rows affected
        ' without running any command.
        If sqlCmd.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            ' Default filter: the row whose key equals the object's GroupRatioFormulaId.
            sqlCmd.AppendFormat("  where  GroupRatioFormulaId = {0}", db.BuildParameterName("GroupRatioFormulaId"))
        Else
            ' The caller's criteria replaces the key filter completely. The object's key is then
            ' not used, and no key parameter is added below.
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If

        ' Inserting at position 0 puts the prefix in front of the SET list, giving "update
        ' rp_MappedRatioFormulaToGroup set GroupId = @GroupId ... where ...".
        sqlCmd.Insert(0, "update rp_MappedRatioFormulaToGroup set ")

        cmd = db.GetSqlStringCommand(sqlCmd.ToString())

        ' Parameters are added under exactly the same conditions used to build the SET list. If
        ' the two sets of checks diverge, placeholders and parameters stop matching and the
        ' command fails.
        If rp_mappedratioformulatogroup.GroupId IsNot Nothing Then
            ' Because Nothing means "skip", Integer.MinValue is the way to clear a column on
            ' update. For example, GroupId = Integer.MinValue keeps "GroupId = @GroupId" in the
            ' SET list but binds DBNull, so the column becomes NULL.
            If rp_mappedratioformulatogroup.GroupId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("GroupId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("GroupId"), DbType.Int32, rp_mappedratioformulatogroup.GroupId)
            End If
        End If
        ' Same rule as GroupId: Integer.MinValue clears RatioFormulaBuilderId, and any other value
        ' is stored as given.
        If rp_mappedratioformulatogroup.RatioFormulaBuilderId IsNot Nothing Then
            If rp_mappedratioformulatogroup.RatioFormulaBuilderId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, rp_mappedratioformulatogroup.RatioFormulaBuilderId)
            End If
        End If
        If rp_mappedratioformulatogroup.CreatedOn IsNot Nothing Then
            ' DateTime.MinValue plays the same role for date columns: the column is included in
            ' the update and set to NULL.
            If rp_mappedratioformulatogroup.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_mappedratioformulatogroup.CreatedOn)
            End If
        End If
        ' CreatedBy follows the integer sentinel rule.
        If rp_mappedratioformulatogroup.CreatedBy IsNot Nothing Then
            If rp_mappedratioformulatogroup.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_mappedratioformulatogroup.CreatedBy)
            End If
        End If
        ' LastModifyOn follows the date sentinel rule.
        If rp_mappedratioformulatogroup.LastModifyOn IsNot Nothing Then
            If rp_mappedratioformulatogroup.LastModifyOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifyOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifyOn"), DbType.DateTime, rp_mappedratioformulatogroup.LastModifyOn)
            End If
        End If
        ' LastModifiedBy follows the integer sentinel rule.
        If rp_mappedratioformulatogroup.LastModifiedBy IsNot Nothing Then
            If rp_mappedratioformulatogroup.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_mappedratioformulatogroup.LastModifiedBy)
            End If
        End If
        ' The key parameter is bound only when the key filter was written. Caller-supplied
        ' criteria text contains no such placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("GroupRatioFormulaId"), DbType.Int32, rp_mappedratioformulatogroup.GroupRatioFormulaId)
        End If

        Try
            If transaction Is Nothing Then
                ' The result is the number of rows the update changed. It can be 0 if no row
                ' matched the key or criteria.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As with insert, a transaction's connection is left open for the caller.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region
#Region "Delete Method"

    ''' <summary>
    ''' Deletes the single row whose key equals the object's GroupRatioFormulaId, using the default
    ''' connection.
    ''' </summary>
    Public Shared Function Delete(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup) As Integer
        Return Delete(rp_mappedratioformulatogroup, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete enlisted in the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal transaction As DbTransaction) As Integer
        Return Delete(rp_mappedratioformulatogroup, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete in a transaction, with the Database created from the given connection name.
    ''' </summary>
    Public Shared Function Delete(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(rp_mappedratioformulatogroup, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-only delete. The object is passed as Nothing, which works because the full overload
    ''' reads the object only when criteria is empty.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria delete against a named connection, without a transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria delete enlisted in the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a rp_MappedRatioFormulaToGroup object.
    ''' </summary>
    Public Shared Function Delete(ByVal rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        'Create an instance of Database class.
        Dim db As Database

        ' Check for the connection string name
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the DbCommand.
        Dim cmd As DbCommand


        Dim sqlCmd As New StringBuilder()

        sqlCmd.AppendFormat("delete from rp_MappedRatioFormulaToGroup")

        ' Precondition: either criteria is non-empty or the object is not Nothing. With both
        ' missing, reading the key at the parameter step throws.
        If String.IsNullOrEmpty(criteria) Then
            sqlCmd.AppendFormat(" where GroupRatioFormulaId =  {0}", db.BuildParameterName("GroupRatioFormulaId"))
        Else
            ' Criteria is inserted verbatim as the WHERE clause. Every row it matches is removed.
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlCmd.ToString())

        If String.IsNullOrEmpty(criteria) Then
            ' The key parameter is bound only for the key filter, just as in Update.
            db.AddInParameter(cmd, db.BuildParameterName("GroupRatioFormulaId"), DbType.Int32, rp_mappedratioformulatogroup.GroupRatioFormulaId)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the number of rows deleted, as reported by ExecuteNonQuery.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when the call was not part of a caller's transaction.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region
#Region "Retrieve Methods"

    ''' <summary>
    ''' Selects every column of the table, optionally filtered, and maps each returned row to a
    ''' model object through BuildList.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup)
        ' Define the select query
        Dim selectQuery As String = "select * from rp_MappedRatioFormulaToGroup"

        ' Nothing or empty criteria returns every row in the table.
        If Not String.IsNullOrEmpty(criteria) Then
            ' Criteria is appended as raw SQL text after "where".
            selectQuery += " where " + criteria
        End If
        'Create an instance of Database class.
        Dim db As Database

        ' Check for the connection string name
        If String.IsNullOrEmpty(connectionStringName) Then
            ' Connection selection follows the same fallback rule as the write methods.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create data reader
        Dim dataReader As DbDataReader = Nothing
        Try
            ' ExecuteReader runs the text query directly. The result is cast to DbDataReader
            ' because that is the type BuildList takes.
            dataReader = CType(db.ExecuteReader(CommandType.Text, selectQuery), DbDataReader)
            ' BuildList reads the reader to the end before the Finally block closes it, so the
            ' returned list is fully materialised.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Close data reader
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                ' Closing the reader releases the resources it holds, on success and on error
                ' alike.
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row, using the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Filtered retrieve, using the default connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' The integer key is formatted into criteria text. For example, 42 becomes
    ''' "GroupRatioFormulaId = 42", so the query is "select * from rp_MappedRatioFormulaToGroup
    ''' where GroupRatioFormulaId = 42".
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal groupratioformulaid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup
        Dim rp_mappedratioformulatogroupList As List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup) = Retrieve(String.Format("GroupRatioFormulaId = {0}", groupratioformulaid), connectionStringName)

        ' Returns Nothing when no row has that key, rather than throwing.
        If rp_mappedratioformulatogroupList.Count = 0 Then
            Return Nothing
        End If

        ' If several rows matched, only the first one returned by the query is used.
        Return rp_mappedratioformulatogroupList(0)
    End Function

    ''' <summary>
    ''' Key lookup against the default connection.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal groupratioformulaid As Integer) As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup
        Return RetrieveByKey(groupratioformulaid, String.Empty)
    End Function

#End Region
#Region "Build List Method"

    ''' <summary>
    ''' Maps each reader row to a new model object by column name. All seven named columns must be
    ''' present in the result set, which "select *" on this table provides.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup)
        Dim rp_mappedratioformulatogroupList As New List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup)
        Dim rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup
        While dataReader.Read()
            rp_mappedratioformulatogroup = New Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup()
            ' A NULL column leaves the property at whatever value a newly constructed object
            ' holds.
            If Not IsDBNull(dataReader("GroupRatioFormulaId")) Then
                rp_mappedratioformulatogroup.GroupRatioFormulaId = CInt(dataReader("GroupRatioFormulaId"))
            End If
            If Not IsDBNull(dataReader("GroupId")) Then
                rp_mappedratioformulatogroup.GroupId = CInt(dataReader("GroupId"))
            End If
            If Not IsDBNull(dataReader("RatioFormulaBuilderId")) Then
                rp_mappedratioformulatogroup.RatioFormulaBuilderId = CInt(dataReader("RatioFormulaBuilderId"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                ' CDate converts the datetime column value for the date properties.
                rp_mappedratioformulatogroup.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                rp_mappedratioformulatogroup.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifyOn")) Then
                rp_mappedratioformulatogroup.LastModifyOn = CDate(dataReader("LastModifyOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                rp_mappedratioformulatogroup.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            ' Rows are added in the order the reader returns them. The query has no ORDER BY, so
            ' that order is whatever the database produces.
            rp_mappedratioformulatogroupList.Add(rp_mappedratioformulatogroup)
        End While
        Return rp_mappedratioformulatogroupList
    End Function

#End Region
#Region "Data Table Conversion Methods"

    ''' <summary>
    ''' Converts a DataTable by reflection. It returns Nothing, not an empty list, when the table
    ''' has no rows, so callers must check for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim rp_mappedratioformulatogroupList As List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup) = New List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup)()
        Dim rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup = New Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup()
        ' The property list is read once and reused for every row. The object created here only
        ' serves to obtain the type.
        Dim rp_mappedratioformulatogroupPropertyInfo As PropertyInfo() = rp_mappedratioformulatogroup.[GetType]().GetProperties()

        For index As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = dt.Rows(index)
            rp_mappedratioformulatogroup = New Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup()

            For Each info As PropertyInfo In rp_mappedratioformulatogroupPropertyInfo

                ' Every public property name must exist as a column in the table. The DataRow
                ' indexer throws ArgumentException for an unknown column name.
                If row(info.Name) Is DBNull.Value Then
                    ' A NULL cell sets the property to Nothing.
                    info.SetValue(rp_mappedratioformulatogroup, Nothing, Nothing)
                Else
                    ' The raw cell value is assigned unchanged. The cell's type must be assignable
                    ' to the property type (for example an Int32 cell to an Integer? property), or
                    ' SetValue throws.
                    info.SetValue(rp_mappedratioformulatogroup, row(info.Name), Nothing)
                End If
            Next

            rp_mappedratioformulatogroupList.Add(rp_mappedratioformulatogroup)
        Next

        rp_mappedratioformulatogroup = Nothing
        rp_mappedratioformulatogroupPropertyInfo = Nothing

        Return rp_mappedratioformulatogroupList
    End Function


    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per list item. It returns
    ''' Nothing for an empty list, and a Nothing list throws at Count.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal rp_mappedratioformulatogroupList As List(Of Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup)) As DataTable
        If rp_mappedratioformulatogroupList.Count = 0 Then
            Return Nothing
        End If

        ' Columns are taken from the runtime type of the first item, so every item is expected to
        ' be of that same type.
        Dim rp_mappedratioformulatogroupPropertyInfo As PropertyInfo() = rp_mappedratioformulatogroupList(0).[GetType]().GetProperties()
        Dim dt As DataTable = New DataTable()
        Dim row As DataRow
        Dim index As Integer
        index = 0
        Do While index < rp_mappedratioformulatogroupPropertyInfo.Length
            Dim info As PropertyInfo = rp_mappedratioformulatogroupPropertyInfo(index)

            ' DataColumn does not accept Nullable types, so the underlying type is recovered from
            ' the type name. For example, "System.Nullable`1[System.Int32]" is cut at "[", has its
            ' brackets removed to give "System.Int32", and is resolved by Type.GetType with errors
            ' suppressed and case ignored.
            If info.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types, such as String, are used directly as the column
                ' type.
                dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
            End If
            index += 1
        Loop

        index = 0
        ' Each list item becomes one row, and rows are added in list order.
        Do While index < rp_mappedratioformulatogroupList.Count
            Dim rp_mappedratioformulatogroup As Pelravia.Bank.Model.rp_MappedRatioFormulaToGroup = rp_mappedratioformulatogroupList(index)
            row = dt.NewRow()
            For Each info As PropertyInfo In rp_mappedratioformulatogroupPropertyInfo

                ' Properties that are Nothing are stored as DBNull. Any other value is read again
                ' through GetValue and stored in the matching column.
                If info.GetValue(rp_mappedratioformulatogroup, Nothing) Is Nothing Then
                    row(info.Name) = DBNull.Value
                Else
                    row(info.Name) = info.GetValue(rp_mappedratioformulatogroup, Nothing)
                End If
            Next

            dt.Rows.Add(row)
            index += 1
        Loop

        row = Nothing
        rp_mappedratioformulatogroupPropertyInfo = Nothing

        Return dt
    End Function

#End Region

End Class
End Namespace
