Imports System.Collections.Generic
Imports System.Data
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Imports Pelravia.Bank.Model
Imports System.Collections.ObjectModel
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
'/ <Description>
'/ This class is used to perform database transactions for the Model class .
'/ </Description>
Public Class c_SecurityShareDalc

#Region " Insert "

    ''' <summary>
    ''' Every Insert overload forwards to the full Insert below; this one passes no transaction and
    ''' an empty connection name (so the configured default is used), and throws away the new key.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_securityshare As c_SecurityShare)
        Dim SecurityShareId As Integer = 0
        Insert(c_securityshare, Nothing, String.Empty, SecurityShareId)
    End Sub

    Public Shared Sub Insert(ByVal c_securityshare As c_SecurityShare, ByVal connectionStringName As String)
        Dim SecurityShareId As Integer = 0
        Insert(c_securityshare, Nothing, connectionStringName, SecurityShareId)
    End Sub

    ''' <summary>
    ''' Because SecurityShareId is passed ByRef, the caller's variable receives the identity value
    ''' the database generates for the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_securityshare As c_SecurityShare, ByRef SecurityShareId As Integer)
        Insert(c_securityshare, Nothing, String.Empty, SecurityShareId)
    End Sub

    Public Shared Sub Insert(ByVal c_securityshare As c_SecurityShare, ByVal connectionStringName As String, ByRef SecurityShareId As Integer)
        Insert(c_securityshare, Nothing, connectionStringName, SecurityShareId)
    End Sub

    ''' <summary>
    ''' With a transaction, the insert runs on the caller's connection and transaction, so it
    ''' commits or rolls back with the caller's other statements.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_securityshare As c_SecurityShare, ByVal transaction As DbTransaction, ByRef SecurityShareId As Integer)
        Insert(c_securityshare, transaction, String.Empty, SecurityShareId)
    End Sub

    ''' <summary>
    ''' When a transaction and a connection name are both given, the Database object is built from
    ''' the name, but the command runs on the transaction's connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_securityshare As c_SecurityShare, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim SecurityShareId As Integer = 0
        Insert(c_securityshare, transaction, connectionStringName, SecurityShareId)
    End Sub

    Public Shared Sub Insert(ByVal c_securityshare As c_SecurityShare, ByVal transaction As DbTransaction)
        Dim SecurityShareId As Integer = 0
        Insert(c_securityshare, transaction, String.Empty, SecurityShareId)
    End Sub

    ' It Inserts a record into the c_SecurityShare table.
    Public Shared Sub Insert(ByVal c_securityshare As c_SecurityShare, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SecurityShareId As Integer)

        'Create Instance of the Database class 
        Dim dbManager As Database
        ' An empty or Nothing connection name falls back to ConfigManager.ConnectionStringName, so
        ' the overloads that pass String.Empty all use the configured default database.
        If String.IsNullOrEmpty(connectionStringName) Then
            dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        ' Begin building the SQL command 
        sqlCommand.Append("insert into c_SecurityShare(")
        ' All thirteen columns are always listed, and the values list below must keep this same
        ' order so each placeholder lines up with its column.
        sqlCommand.Append("[AccountId], [InFavourOf], [Description], [NoOfShares], [MarketValue], [Rate], [AsOnDate], [Amount], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, for example "AccountId" becomes
        ' "@AccountId" on SQL Server, and the same call is repeated when the parameters are added
        ' so the names match.
        sqlCommand.AppendFormat("{0}", dbManager.BuildParameterName("AccountId"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("InFavourOf"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("Description"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("NoOfShares"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("MarketValue"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("Rate"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("AsOnDate"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("Amount"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", dbManager.BuildParameterName("LastModifiedOn"))

        sqlCommand.Append(")")
        ' The trailing select runs in the same batch, so scope_identity() returns the identity
        ' created by this insert and not one from another scope, and ExecuteScalar below reads it
        ' as the first column of the first row.
        sqlCommand.Append(" select scope_identity()")

        ' End building the SQL command 

        ' Add the parameters and their values.
        dbCommand = dbManager.GetSqlStringCommand(sqlCommand.ToString)

        ' One variable is reused for each column; every branch below assigns it before
        ' AddInParameter, so no value carries over from the previous column.
        Dim paramValue As Object

        ' A nullable number with no value is sent as DBNull.Value, so the column is stored as NULL
        ' rather than zero.
        If c_securityshare.AccountId.HasValue Then
            paramValue = c_securityshare.AccountId
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("AccountId"), DbType.Int32, paramValue)
        ' Only a Nothing string becomes NULL; an empty string is stored as an empty string.
        If (Not c_securityshare.InFavourOf Is Nothing) Then
            paramValue = c_securityshare.InFavourOf
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("InFavourOf"), DbType.String, paramValue)
        If (Not c_securityshare.Description Is Nothing) Then
            paramValue = c_securityshare.Description
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Description"), DbType.String, paramValue)
        If c_securityshare.NoOfShares.HasValue Then
            paramValue = c_securityshare.NoOfShares
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("NoOfShares"), DbType.Int32, paramValue)
        If c_securityshare.MarketValue.HasValue Then
            paramValue = c_securityshare.MarketValue
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("MarketValue"), DbType.Decimal, paramValue)
        If c_securityshare.Rate.HasValue Then
            paramValue = c_securityshare.Rate
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Rate"), DbType.Decimal, paramValue)
        ' For dates, both "no value" and DateTime.MinValue are written as NULL, so a
        ' default-initialised DateTime never reaches the database; the integer and decimal fields
        ' have no such sentinel check in Insert.
        If c_securityshare.AsOnDate.HasValue AndAlso c_securityshare.AsOnDate.Value <> DateTime.MinValue Then
            paramValue = c_securityshare.AsOnDate
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("AsOnDate"), DbType.DateTime, paramValue)
        If c_securityshare.Amount.HasValue Then
            paramValue = c_securityshare.Amount
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Amount"), DbType.Decimal, paramValue)
        If (Not c_securityshare.Remarks Is Nothing) Then
            paramValue = c_securityshare.Remarks
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Remarks"), DbType.String, paramValue)
        If c_securityshare.CreatedBy.HasValue Then
            paramValue = c_securityshare.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
        If c_securityshare.CreatedOn.HasValue AndAlso c_securityshare.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = c_securityshare.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
        If c_securityshare.LastModifiedBy.HasValue Then
            paramValue = c_securityshare.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
        If c_securityshare.LastModifiedOn.HasValue AndAlso c_securityshare.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = c_securityshare.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


        ' The command is executed only after all thirteen parameters have been added, so the
        ' placeholders and the parameter collection match one for one.
        Try
            ' Execute the query.
            If transaction Is Nothing Then
                ' scope_identity() returns a numeric value, which CInt converts to the Integer key
                ' handed back through SecurityShareId.
                SecurityShareId = CInt(dbManager.ExecuteScalar(dbCommand))
            Else
                SecurityShareId = CInt(dbManager.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed; a transaction's
            ' connection belongs to the caller and must stay open for its later statements and the
            ' commit.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region " Update "


    ' It Updates a record from the c_SecurityShare table.
    Public Shared Function Update(ByVal c_securityshare As c_SecurityShare) As Integer

        ' Update overloads all forward to the full Update; Nothing criteria means the row is
        ' matched by the object's own SecurityShareId.
        Return Update(c_securityshare, Nothing, Nothing, String.Empty)

    End Function

    ' It Updates a record from the c_SecurityShare table.
    Public Shared Function Update(ByVal c_securityshare As c_SecurityShare, ByVal transaction As DbTransaction) As Integer

        Return Update(c_securityshare, Nothing, transaction, String.Empty)

    End Function

    ' It Updates a record from the c_SecurityShare table.
    Public Shared Function Update(ByVal c_securityshare As c_SecurityShare, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(c_securityshare, Nothing, transaction, connectionStringName)

    End Function

    ' It Updates a record from the c_SecurityShare table.
    Public Shared Function Update(ByVal c_securityshare As c_SecurityShare, ByVal criteria As String) As Integer

        ' With criteria, the given text becomes the WHERE clause, so the same SET values can be
        ' applied to several rows at once.
        Return Update(c_securityshare, criteria, Nothing, String.Empty)

    End Function

    ' It Updates a record from the c_SecurityShare table.
    Public Shared Function Update(ByVal c_securityshare As c_SecurityShare, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(c_securityshare, criteria, Nothing, connectionStringName)

    End Function

    ' It Updates a record from the c_SecurityShare table.
    Public Shared Function Update(ByVal c_securityshare As c_SecurityShare, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(c_securityshare, criteria, transaction, String.Empty)

    End Function

    ' It Updates a record from the c_SecurityShare table.
    Public Shared Function Update(ByVal c_securityshare As c_SecurityShare, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Create Instance of the Database class 
        Dim dbManager As Database
        ' The database is chosen the same way as in Insert: the configured default when no
        ' connection name is given.
        If String.IsNullOrEmpty(connectionStringName) Then
            dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        ' Begin building the SQL command 
        If c_securityshare.AccountId.HasValue Then
            ' A comma is added only when something is already in the builder, so the list has no
            ' leading comma; this check works because the "update ... set" prefix is inserted only
            ' afterwards.
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountId = {0}", dbManager.BuildParameterName("AccountId"))
        End If
        If (Not c_securityshare.InFavourOf Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("InFavourOf = {0}", dbManager.BuildParameterName("InFavourOf"))
        End If
        If (Not c_securityshare.Description Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Description = {0}", dbManager.BuildParameterName("Description"))
        End If
        If c_securityshare.NoOfShares.HasValue Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("NoOfShares = {0}", dbManager.BuildParameterName("NoOfShares"))
        End If
        If c_securityshare.MarketValue.HasValue Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("MarketValue = {0}", dbManager.BuildParameterName("MarketValue"))
        End If
        If c_securityshare.Rate.HasValue Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Rate = {0}", dbManager.BuildParameterName("Rate"))
        End If
        ' Unlike Insert, a DateTime.MinValue date still enters the SET list here; it is turned
        ' into NULL when its parameter is added below.
        If c_securityshare.AsOnDate.HasValue Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AsOnDate = {0}", dbManager.BuildParameterName("AsOnDate"))
        End If
        If c_securityshare.Amount.HasValue Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Amount = {0}", dbManager.BuildParameterName("Amount"))
        End If
        If (Not c_securityshare.Remarks Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", dbManager.BuildParameterName("Remarks"))
        End If
        If c_securityshare.CreatedBy.HasValue Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", dbManager.BuildParameterName("CreatedBy"))
        End If
        If c_securityshare.CreatedOn.HasValue Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", dbManager.BuildParameterName("CreatedOn"))
        End If
        If c_securityshare.LastModifiedBy.HasValue Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", dbManager.BuildParameterName("LastModifiedBy"))
        End If
        If c_securityshare.LastModifiedOn.HasValue Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", dbManager.BuildParameterName("LastModifiedOn"))
        End If

        ' If no field has a value there is nothing to set, so 0 rows is returned without running
        ' any command.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' With no criteria the WHERE clause uses a SecurityShareId parameter; otherwise the
        ' criteria text is appended as written and no key parameter is added.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  SecurityShareId = {0}", dbManager.BuildParameterName("SecurityShareId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is inserted at position 0 after the SET list is built, giving for example
        ' "update c_SecurityShare set AccountId = @AccountId, Remarks = @Remarks  where
        ' SecurityShareId = @SecurityShareId" when only AccountId and Remarks are set.
        sqlCommand.Insert(0, "update c_SecurityShare set ")
        ' End building the SQL command 

        ' Add the parameters and their values.
        dbCommand = dbManager.GetSqlStringCommand(sqlCommand.ToString)

        ' Parameters are added under exactly the same conditions as the SET entries above, so
        ' every placeholder has a parameter; Integer.MinValue acts as a sentinel that writes NULL
        ' into the column.
        If c_securityshare.AccountId.HasValue Then
            If c_securityshare.AccountId.Value = Integer.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("AccountId"), DbType.Int32, c_securityshare.AccountId)
            End If
        End If
        ' Strings have no sentinel: any non-Nothing value, including an empty string, is written
        ' as is.
        If (Not c_securityshare.InFavourOf Is Nothing) Then
            dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("InFavourOf"), DbType.String, c_securityshare.InFavourOf)
        End If
        If (Not c_securityshare.Description Is Nothing) Then
            dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Description"), DbType.String, c_securityshare.Description)
        End If
        If c_securityshare.NoOfShares.HasValue Then
            If c_securityshare.NoOfShares.Value = Integer.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("NoOfShares"), DbType.Int32, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("NoOfShares"), DbType.Int32, c_securityshare.NoOfShares)
            End If
        End If
        ' For decimals the sentinel is Decimal.MinValue; for example MarketValue =
        ' Decimal.MinValue produces "MarketValue = @MarketValue" with a NULL parameter, which
        ' clears the column.
        If c_securityshare.MarketValue.HasValue Then
            If c_securityshare.MarketValue.Value = Decimal.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("MarketValue"), DbType.Decimal, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("MarketValue"), DbType.Decimal, c_securityshare.MarketValue)
            End If
        End If
        If c_securityshare.Rate.HasValue Then
            If c_securityshare.Rate.Value = Decimal.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Rate"), DbType.Decimal, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Rate"), DbType.Decimal, c_securityshare.Rate)
            End If
        End If
        If c_securityshare.AsOnDate.HasValue Then
            If c_securityshare.AsOnDate.Value = DateTime.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("AsOnDate"), DbType.DateTime, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("AsOnDate"), DbType.DateTime, c_securityshare.AsOnDate)
            End If
        End If
        If c_securityshare.Amount.HasValue Then
            If c_securityshare.Amount.Value = Decimal.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Amount"), DbType.Decimal, c_securityshare.Amount)
            End If
        End If
        If (Not c_securityshare.Remarks Is Nothing) Then
            dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("Remarks"), DbType.String, c_securityshare.Remarks)
        End If
        If c_securityshare.CreatedBy.HasValue Then
            If c_securityshare.CreatedBy.Value = Integer.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, c_securityshare.CreatedBy)
            End If
        End If
        If c_securityshare.CreatedOn.HasValue Then
            If c_securityshare.CreatedOn.Value = DateTime.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, c_securityshare.CreatedOn)
            End If
        End If
        If c_securityshare.LastModifiedBy.HasValue Then
            If c_securityshare.LastModifiedBy.Value = Integer.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("LastModifiedBy"), DbType.Int32, c_securityshare.LastModifiedBy)
            End If
        End If
        If c_securityshare.LastModifiedOn.HasValue Then
            If c_securityshare.LastModifiedOn.Value = DateTime.MinValue Then
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_securityshare.LastModifiedOn)
            End If
        End If

        ' The key parameter is added only for the default WHERE clause built above; with custom
        ' criteria the placeholder was never written, so no parameter is needed.
        If String.IsNullOrEmpty(criteria) Then
            dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("SecurityShareId"), DbType.Int32, c_securityshare.SecurityShareId)
        End If

        Try
            ' Execute the query.
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the update changed, which is 0 when
                ' no row matches the key or the criteria.
                Return dbManager.ExecuteNonQuery(dbCommand)
            Else
                Return dbManager.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, a connection tied to a caller's transaction is left open.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " Delete "
    ' It Deletes one record from the c_SecurityShare table.
    Public Shared Function Delete(ByVal c_securityshare As c_SecurityShare) As Integer
        ' Object-based Delete overloads pass Nothing criteria, so the row is found by the object's
        ' SecurityShareId.
        Return Delete(c_securityshare, Nothing, Nothing, String.Empty)
    End Function

    ' It Deletes one record from the c_SecurityShare table.
    Public Shared Function Delete(ByVal c_securityshare As c_SecurityShare, ByVal transaction As DbTransaction) As Integer
        Return Delete(c_securityshare, Nothing, transaction, String.Empty)
    End Function

    ' It Deletes one record from the c_SecurityShare table.
    Public Shared Function Delete(ByVal c_securityshare As c_SecurityShare, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(c_securityshare, Nothing, transaction, connectionStringName)
    End Function

    ' It Deletes one or more records from the c_SecurityShare table.
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' Criteria-based Delete overloads pass Nothing for the object; the criteria text alone
        ' selects the rows, so one call can remove several records.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ' It Deletes one or more records from the c_SecurityShare table.
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ' It Deletes one or more records from the c_SecurityShare table.
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ' It Deletes one or more records from the c_SecurityShare table.
    Public Shared Function Delete(ByVal c_securityshare As c_SecurityShare, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Create Instance of the Database class 
        Dim dbManager As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        ' The statement always gets a WHERE clause below, either the key or the given criteria.
        sqlCommand.AppendFormat("delete from c_SecurityShare")

        ' With no criteria, the delete is limited to the single row whose SecurityShareId matches
        ' the object's key, passed as a parameter.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where SecurityShareId =  {0}", dbManager.BuildParameterName("SecurityShareId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' Add the parameters and their values.
        dbCommand = dbManager.GetSqlStringCommand(sqlCommand.ToString)

        ' The object is read only in this branch, to supply the key parameter named in the WHERE
        ' clause built above.
        If String.IsNullOrEmpty(criteria) Then
            dbManager.AddInParameter(dbCommand, dbManager.BuildParameterName("SecurityShareId"), DbType.Int32, c_securityshare.SecurityShareId)
        End If

        Try
            ' Execute the query.
            If transaction Is Nothing Then
                ' Returns the number of rows deleted, for example 0 when the key no longer exists.
                Return dbManager.ExecuteNonQuery(dbCommand)
            Else
                Return dbManager.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when the call did not run inside the caller's
            ' transaction.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " Retrieve Collection Methods "
    ' It Retrieves one or more records from the c_SecurityShare table.
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_SecurityShare)

        ' Build the query.
        Dim sqlQuery As String = "select * from c_SecurityShare"
        ' The criteria text is appended verbatim after " where "; with an empty criteria the query
        ' returns every row of the table.
        If (Not String.IsNullOrEmpty(criteria)) Then
            sqlQuery &= " where " & criteria
        End If

        'Create Instance of the Database class 
        Dim dbManager As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As IDataReader = Nothing

        Try
            ' Retrieve runs outside any transaction, directly on the chosen database.
            dataReader = dbManager.ExecuteReader(CommandType.Text, sqlQuery)
            ' BuildList reads the reader to its end before returning, so the Finally block below
            ' may close the reader as soon as the list exists.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing the reader also ends the read; the check avoids closing one that was never
            ' opened or is already closed.
            If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try

    End Function

    ' It Retrieves all the records from the c_SecurityShare table.
    Public Shared Function Retrieve() As List(Of c_SecurityShare)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ' It Retrieves one or more records from the c_SecurityShare table.
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_SecurityShare)

        Return Retrieve(criteria, String.Empty)

    End Function

#End Region

#Region " Retrieve Single Object Methods "

    ' It Retrieves one record from the c_SecurityShare table.
    Public Shared Function RetrieveByKey(ByVal securityshareid As Integer, ByVal connectionStringName As String) As c_SecurityShare

        Dim c_securityshareList As List(Of c_SecurityShare)
        ' The integer key is written into the criteria text, for example 42 becomes
        ' "SecurityShareId = 42", and goes through the same Retrieve path.
        c_securityshareList = Retrieve(String.Format("SecurityShareId = {0}", securityshareid), connectionStringName)

        ' No match gives Nothing; if several rows match, only the first one read is returned.
        If c_securityshareList.Count = 0 Then
            Return Nothing
        Else
            Return c_securityshareList.Item(0)
        End If

    End Function

    ' It Retrieves one record from the c_SecurityShare table.
    Public Shared Function RetrieveByKey(ByVal securityshareid As Integer) As c_SecurityShare
        Return RetrieveByKey(securityshareid, String.Empty)
    End Function

    ' Builds a collection of c_SecurityShare objects.
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of c_SecurityShare)

        ' One new object is created per row, so the objects in the list never share state.
        Dim c_securityshareList As New List(Of c_SecurityShare)
        Dim c_securityshare As c_SecurityShare

        Do While dataReader.Read

            c_securityshare = New c_SecurityShare


            ' Columns are read by name, so the query must return every column named here; a NULL
            ' column leaves that property at its default instead of raising an error.
            If Not IsDBNull(dataReader("SecurityShareId")) Then
                c_securityshare.SecurityShareId = CInt(dataReader("SecurityShareId"))
            End If
            If Not IsDBNull(dataReader("AccountId")) Then
                c_securityshare.AccountId = CInt(dataReader("AccountId"))
            End If
            If Not IsDBNull(dataReader("InFavourOf")) Then
                c_securityshare.InFavourOf = CStr(dataReader("InFavourOf"))
            End If
            If Not IsDBNull(dataReader("Description")) Then
                c_securityshare.Description = CStr(dataReader("Description"))
            End If
            If Not IsDBNull(dataReader("NoOfShares")) Then
                ' CInt and CDec convert the column values to the property types, and CDate does
                ' the same for date columns.
                c_securityshare.NoOfShares = CInt(dataReader("NoOfShares"))
            End If
            If Not IsDBNull(dataReader("MarketValue")) Then
                c_securityshare.MarketValue = CDec(dataReader("MarketValue"))
            End If
            If Not IsDBNull(dataReader("Rate")) Then
                c_securityshare.Rate = CDec(dataReader("Rate"))
            End If
            If Not IsDBNull(dataReader("AsOnDate")) Then
                c_securityshare.AsOnDate = CDate(dataReader("AsOnDate"))
            End If
            If Not IsDBNull(dataReader("Amount")) Then
                c_securityshare.Amount = CDec(dataReader("Amount"))
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                c_securityshare.Remarks = CStr(dataReader("Remarks"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                c_securityshare.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                c_securityshare.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                c_securityshare.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                c_securityshare.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            c_securityshareList.Add(c_securityshare)

        Loop

        Return c_securityshareList

    End Function

    ' Returns List of c_SecurityShare class from DataTable
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_SecurityShare)
        ' An empty table gives Nothing rather than an empty list, so callers must check for
        ' Nothing.
        If dt.Rows.Count = 0 Then Return Nothing

        Dim c_securityshareList As New List(Of c_SecurityShare)
        Dim c_securityshare As New c_SecurityShare
        ' The property list is read once and reused for every row; each public property must have
        ' a column of the same name in the table, since the row is indexed by property name.
        Dim properties() As PropertyInfo = c_securityshare.GetType().GetProperties()
        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1 Step 1
            dr = dt.Rows(i)
            c_securityshare = New c_SecurityShare()
            For Each p As PropertyInfo In properties
                ' A DBNull cell sets the property to Nothing, which leaves nullable properties
                ' without a value; other values are assigned as stored, so the column type must
                ' suit the property.
                If dr.Item(p.Name) Is DBNull.Value Then
                    p.SetValue(c_securityshare, Nothing, Nothing)
                Else
                    p.SetValue(c_securityshare, dr.Item(p.Name), Nothing)
                End If
            Next
            c_securityshareList.Add(c_securityshare)
        Next

        c_securityshare = Nothing
        properties = Nothing
        Return c_securityshareList
    End Function

    ' Returns DataTable from List of c_SecurityShare object
    Public Shared Function ToDataTable(ByVal c_securityshareList As List(Of c_SecurityShare)) As DataTable
        ' An empty list gives Nothing rather than an empty table; otherwise the first item
        ' supplies the property list used for the columns.
        If c_securityshareList.Count = 0 Then Return Nothing

        Dim properties() As PropertyInfo = c_securityshareList.Item(0).GetType().GetProperties()
        Dim c_securityshareTable As DataTable
        Dim dr As DataRow
        c_securityshareTable = New DataTable()
        For i As Integer = 0 To properties.Length - 1
            Dim [property] As PropertyInfo = properties(i)
            ' A DataColumn cannot use a Nullable type, so the underlying type is taken from the
            ' type name: "System.Nullable`1[System.Int32]" keeps "[System.Int32]" from the first
            ' "[", the brackets are removed, and Type.GetType finds System.Int32
            ' case-insensitively and without throwing.
            If [property].PropertyType.IsGenericType() Then
                c_securityshareTable.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic properties, such as the String fields, keep their own type as the
                ' column type.
                c_securityshareTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next
        For i As Integer = 0 To c_securityshareList.Count - 1
            Dim c_securityshare As c_SecurityShare = c_securityshareList.Item(i)
            dr = c_securityshareTable.NewRow()

            For Each p As PropertyInfo In properties
                ' Properties that hold Nothing, such as an unset nullable number or a Nothing
                ' string, are stored as DBNull.Value in the row.
                If p.GetValue(c_securityshare, Nothing) Is Nothing Then
                    dr(p.Name) = DBNull.Value
                Else
                    dr(p.Name) = p.GetValue(c_securityshare, Nothing)
                End If
            Next
            ' Rows are added in list order, so row i of the table matches item i of the list.
            c_securityshareTable.Rows.Add(dr)
        Next

        dr = Nothing
        properties = Nothing
        Return c_securityshareTable
    End Function

#End Region

End Class
End Namespace
