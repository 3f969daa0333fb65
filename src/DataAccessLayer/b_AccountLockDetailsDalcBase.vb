#Region "Namespaces"

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>Data Access Class for b_AccountLockDetails Table.</summary>
Public Class b_AccountLockDetailsDalc

    #Region "Insert Methods"

    ''' <summary>
    ''' Reads and writes rows of the b_AccountLockDetails table and converts between lists of
    ''' entities and DataTables. Each group of Insert, Update, Delete and Retrieve overloads
    ''' forwards to one full overload that takes the entity, optional criteria text, an optional
    ''' transaction and a connection string name. An empty or Nothing connection string name selects
    ''' ConfigManager.ConnectionStringName. When no transaction is passed, the command's connection
    ''' is closed in a Finally block; with a transaction, the connection is left to the caller.
    ''' Retrieve sends SQL text and passes the reader to BuildList, while ToListOfObjects and
    ''' ToDataTable use reflection over the entity's public properties.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_accountlockdetails As b_AccountLockDetails)
        ' The caller does not want the generated key, so a local variable receives it and is then
        ' discarded; assigning Nothing to an Integer gives 0.
        Dim accountlockdetailsid As Integer = Nothing
        Insert(b_accountlockdetails, Nothing, String.Empty, accountlockdetailsid)        
    End Sub    

    Public Shared Sub Insert(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal connectionStringName As String)
        Dim accountlockdetailsid As Integer = Nothing
        Insert(b_accountlockdetails, Nothing, connectionStringName, accountlockdetailsid)        
    End Sub

    ''' <summary>
    ''' Returns the generated AccountLockDetailsId through the ByRef argument, using the default
    ''' connection string and no transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_accountlockdetails As b_AccountLockDetails, ByRef accountlockdetailsid As Integer)
        Insert(b_accountlockdetails, Nothing, String.Empty, accountlockdetailsid)        
    End Sub

    Public Shared Sub Insert(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal connectionStringName As String, ByRef accountlockdetailsid As Integer)
        Insert(b_accountlockdetails, Nothing, connectionStringName, accountlockdetailsid)        
    End Sub    

    ''' <summary>
    ''' String.Empty makes the full overload fall back to the default connection string name, while
    ''' the statement itself runs on the supplied transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal transaction As DbTransaction, ByRef accountlockdetailsid As Integer)
        Insert(b_accountlockdetails, transaction, String.Empty, accountlockdetailsid)        
    End Sub    

    Public Shared Sub Insert(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal transaction As DbTransaction,ByVal connectionStringName As String)
        Dim accountlockdetailsid As Integer = Nothing
        Insert(b_accountlockdetails, transaction,connectionStringName, accountlockdetailsid)        
    End Sub        

    Public Shared Sub Insert(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal transaction As DbTransaction)
        Dim accountlockdetailsid As Integer = Nothing
        Insert(b_accountlockdetails, transaction, String.Empty, accountlockdetailsid)        
    End Sub   

    ''' <summary>
    ''' Builds one parameterized INSERT for every column except AccountLockDetailsId and TimeStamp.
    ''' It appends "select scope_identity()" so the same batch returns the new identity value, which
    ''' is then written to the ByRef accountlockdetailsid.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal transaction As DbTransaction,ByVal connectionStringName As String, ByRef accountlockdetailsid As Integer)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlQuery As New StringBuilder
        Dim dataValue As Object

' The order of the column list must match the order of the placeholders appended below.
' AccountLockDetailsId and TimeStamp are not listed, so the database supplies their values.
sqlQuery.Append("insert into b_AccountLockDetails(")
sqlQuery.Append("[AccountId], [UserId], [BranchId], [OperationDescription], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
sqlQuery.Append(") values( ")
' BuildParameterName adds the provider's prefix (for SQL Server, "AccountId" becomes
' "@AccountId"). AddInParameter uses the same call, so each placeholder and its parameter carry
' the same name.
sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountId"))
sqlQuery.AppendFormat(", {0}", db.BuildParameterName("UserId"))
sqlQuery.AppendFormat(", {0}", db.BuildParameterName("BranchId"))
sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OperationDescription"))
sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
sqlQuery.Append(")")
' scope_identity returns the identity created in the current scope, so identities created by
' triggers or by other sessions are not returned as this row's key.
sqlQuery.Append(" select scope_identity()")        
        
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

' A member left as Nothing is sent as DBNull and stored as NULL. Unlike in Update,
' Integer.MinValue is not treated as a NULL marker here and is inserted as an ordinary value.
If b_accountlockdetails.AccountId IsNot Nothing Then
dataValue = b_accountlockdetails.AccountId
Else
dataValue = DBNull.Value
End If
db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32,dataValue)
If b_accountlockdetails.UserId IsNot Nothing Then
dataValue = b_accountlockdetails.UserId
Else
dataValue = DBNull.Value
End If
db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal,dataValue)
If b_accountlockdetails.BranchId IsNot Nothing Then
dataValue = b_accountlockdetails.BranchId
Else
dataValue = DBNull.Value
End If
db.AddInParameter(dbCommand, db.BuildParameterName("BranchId"), DbType.Int32,dataValue)
If b_accountlockdetails.OperationDescription IsNot Nothing Then
dataValue = b_accountlockdetails.OperationDescription
Else
dataValue = DBNull.Value
End If
db.AddInParameter(dbCommand, db.BuildParameterName("OperationDescription"), DbType.String,dataValue)
If b_accountlockdetails.CreatedBy IsNot Nothing Then
dataValue = b_accountlockdetails.CreatedBy
Else
dataValue = DBNull.Value
End If
db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32,dataValue)
' For dates, both Nothing and DateTime.MinValue become NULL, so a CreatedOn left at
' DateTime.MinValue is stored as NULL rather than sent as that value.
If b_accountlockdetails.CreatedOn IsNot Nothing AndAlso b_accountlockdetails.CreatedOn.Value <> DateTime.MinValue Then
dataValue = b_accountlockdetails.CreatedOn
Else
dataValue = DBNull.Value
End If
db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime,dataValue)
If b_accountlockdetails.LastModifiedBy IsNot Nothing Then
dataValue = b_accountlockdetails.LastModifiedBy
Else
dataValue = DBNull.Value
End If
db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32,dataValue)
If b_accountlockdetails.LastModifiedOn IsNot Nothing AndAlso b_accountlockdetails.LastModifiedOn.Value <> DateTime.MinValue Then
dataValue = b_accountlockdetails.LastModifiedOn
Else
dataValue = DBNull.Value
End If
db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime,dataValue)


        ' ExecuteScalar returns the first column of the first row, which here is the
        ' scope_identity value. SQL Server returns that value as a numeric type, which ADO.NET
        ' exposes as Decimal, and CInt converts it, for example 42D to 42.
        Try
            If transaction Is Nothing Then
                accountlockdetailsid = CInt(db.ExecuteScalar(dbCommand))
            Else
                accountlockdetailsid = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
                throw ex
        Finally
            ' The connection is closed only when no transaction was given, because a transaction's
            ' connection must stay open until the caller commits or rolls back.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

    #End Region

    #Region "Update Methods"

    ''' <summary>
    ''' The overloads without criteria update the row whose AccountLockDetailsId equals the entity's
    ''' key. The overloads with criteria replace that WHERE clause with the given text.
    ''' </summary>
    Public Shared Function Update(ByVal b_accountlockdetails As b_AccountLockDetails) As Integer
        Return Update(b_accountlockdetails, Nothing, Nothing, String.Empty)        
    End Function

    Public Shared Function Update(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal transaction As DbTransaction) As Integer
        Return Update(b_accountlockdetails, Nothing, transaction, String.Empty)        
    End Function

    Public Shared Function Update(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal transaction As DbTransaction,ByVal connectionStringName As String) As Integer
        Return Update(b_accountlockdetails, Nothing, transaction, connectionStringName)        
    End Function    

    Public Shared Function Update(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal criteria As String) As Integer
        Return Update(b_accountlockdetails, criteria, Nothing, String.Empty)        
    End Function

    Public Shared Function Update(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_accountlockdetails, criteria, Nothing, connectionStringName)        
    End Function    

    Public Shared Function Update(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_accountlockdetails, criteria, transaction, String.Empty)        
    End Function    

    ''' <summary>
    ''' The SET list contains only members that are not Nothing, so Nothing means "leave this column
    ''' unchanged". To write NULL, set the member to its MinValue sentinel. Returns the number of
    ''' rows affected, or 0 without contacting the database when no member is set.
    ''' </summary>
    Public Shared Function Update(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlQuery As New StringBuilder

        ' A comma is added only when the builder already holds an assignment. For example, with
        ' only UserId and BranchId set, the list becomes "UserId = @UserId, BranchId = @BranchId".
        If b_accountlockdetails.AccountId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
            sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
    End If

    If b_accountlockdetails.UserId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
            sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("UserId = {0}", db.BuildParameterName("UserId"))
    End If

    If b_accountlockdetails.BranchId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
            sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("BranchId = {0}", db.BuildParameterName("BranchId"))
    End If

    If b_accountlockdetails.OperationDescription IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
            sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("OperationDescription = {0}", db.BuildParameterName("OperationDescription"))
    End If

    If b_accountlockdetails.CreatedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
            sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
    End If

    ' Unlike in Insert, a CreatedOn equal to DateTime.MinValue still enters the SET list here; it
    ' is converted to NULL when the parameters are added.
    If b_accountlockdetails.CreatedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
            sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
    End If

    If b_accountlockdetails.LastModifiedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
            sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
    End If

    If b_accountlockdetails.LastModifiedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
            sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
    End If

        ' When no member is set there is no SET clause, so the method returns 0 instead of sending
        ' an UPDATE with nothing to set.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' Criteria text is appended as the WHERE clause exactly as given. It must be valid SQL for
        ' this table, and this method adds no parameters for any placeholders inside it.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  AccountLockDetailsId = {0}",db.BuildParameterName("AccountLockDetailsId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set" prefix is inserted at position 0 only after the emptiness check,
        ' because that check relies on the builder holding nothing but SET assignments.
        sqlQuery.Insert(0, "update b_AccountLockDetails set ")
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
        ' Parameters are added under the same Nothing tests as the SET items, so each placeholder
        ' gets exactly one parameter. Integer.MinValue, Decimal.MinValue and DateTime.MinValue act
        ' as sentinels that write NULL; for example, AccountId = Integer.MinValue sets that column
        ' to NULL.
        If b_accountlockdetails.AccountId IsNot Nothing Then
            If b_accountlockdetails.AccountId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32,DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32,b_accountlockdetails.AccountId)
            End If
        End If

    If b_accountlockdetails.UserId IsNot Nothing Then
            If b_accountlockdetails.UserId = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal,DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal,b_accountlockdetails.UserId)
            End If
        End If

    If b_accountlockdetails.BranchId IsNot Nothing Then
            If b_accountlockdetails.BranchId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BranchId"), DbType.Int32,DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BranchId"), DbType.Int32,b_accountlockdetails.BranchId)
            End If
        End If

    ' OperationDescription has no NULL sentinel. An empty string is written as an empty string,
    ' and only Nothing leaves the column unchanged.
    If b_accountlockdetails.OperationDescription IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("OperationDescription"), DbType.String,b_accountlockdetails.OperationDescription)
        End If

    If b_accountlockdetails.CreatedBy IsNot Nothing Then
            If b_accountlockdetails.CreatedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32,DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32,b_accountlockdetails.CreatedBy)
            End If
        End If

    If b_accountlockdetails.CreatedOn IsNot Nothing Then
            If b_accountlockdetails.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime,DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime,b_accountlockdetails.CreatedOn)
            End If
        End If

    If b_accountlockdetails.LastModifiedBy IsNot Nothing Then
            If b_accountlockdetails.LastModifiedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32,DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32,b_accountlockdetails.LastModifiedBy)
            End If
        End If

    If b_accountlockdetails.LastModifiedOn IsNot Nothing Then
            If b_accountlockdetails.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime,DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime,b_accountlockdetails.LastModifiedOn)
            End If
        End If

        
        ' The key parameter is added only when the default WHERE placeholder was used, which
        ' mirrors the branch taken while building the query.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountLockDetailsId"), DbType.Int32, b_accountlockdetails.AccountLockDetailsId)
        End If

        Dim rowsAffected As Integer = 0
        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
            
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
        ' A result of 0 means no row matched the key or the criteria.
        Return rowsAffected
    End Function

    #End Region

    #Region "Delete Methods"
    
    ''' <summary>
    ''' Entity overloads delete the row with the entity's AccountLockDetailsId. Criteria overloads
    ''' pass Nothing for the entity and delete every row that matches the criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal b_accountlockdetails As b_AccountLockDetails) As Integer
        Return Delete(b_accountlockdetails, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_accountlockdetails, Nothing,transaction, String.Empty)
    End Function
    Public Shared Function Delete(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal transaction As DbTransaction,ByVal connectionStringName As String) As Integer
        Return Delete(b_accountlockdetails, Nothing,transaction, connectionStringName)
    End Function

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
    ''' When criteria is empty, b_accountlockdetails must not be Nothing, because its
    ''' AccountLockDetailsId supplies the key parameter. When criteria is given, the entity is never
    ''' read.
    ''' </summary>
    Public Shared Function Delete(ByVal b_accountlockdetails As b_AccountLockDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim rowsAffected As Integer = 0
        Dim sqlQuery As New StringBuilder

        sqlQuery.AppendFormat("delete from b_AccountLockDetails")

        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where AccountLockDetailsId =  {0}", db.BuildParameterName("AccountLockDetailsId"))
        Else
            ' Criteria is appended as given; for example, "AccountId = 5" produces "delete from
            ' b_AccountLockDetails where AccountId = 5".
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountLockDetailsId"), DbType.Int32, b_accountlockdetails.AccountLockDetailsId)
        End If

        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert and Update, the connection is closed here only when no transaction was
            ' passed.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        ' Returns the number of rows deleted, which is 0 when nothing matched.
        Return rowsAffected

    End Function

    #End Region

    #Region "Retrieve Methods"

 ''' <summary>
 ''' Runs "select *" with optional WHERE text appended as given, and maps each row through
 ''' BuildList. Empty or Nothing criteria returns all rows, and an empty list (not Nothing) is
 ''' returned when no row matches.
 ''' </summary>
 Public Shared Function Retrieve(ByVal criteria as String, ByVal connectionStringName As String) As List(Of b_AccountLockDetails)

        Dim query As String = "select * from b_AccountLockDetails"

        If Not String.IsNullOrEmpty(criteria) Then
            query += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

         Dim dataReader as DbDataReader = nothing
            Try
                ' BuildList reads every row before Return completes, so the Finally block closes
                ' the reader only after the list is fully built.
                dataReader = CType(db.ExecuteReader(CommandType.Text,query), DbDataReader)
                Return BuildList(dataReader)
                Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not(dataReader.IsClosed) Then
                    dataReader.Close()
                End If       
            End Try        
    
    End Function

    Public Shared Function Retrieve() As List(Of b_AccountLockDetails)
        Dim values As List(Of b_AccountLockDetails) = Retrieve(String.Empty, String.Empty)
        Return values
    End Function

 Public Shared Function Retrieve(ByVal criteria as String) As List(Of b_AccountLockDetails)
        Dim values As List(Of b_AccountLockDetails) = Retrieve(criteria, String.Empty)
        Return values
    End Function


    ''' <summary>
    ''' The key is formatted into the criteria text, so 17 becomes "AccountLockDetailsId = 17".
    ''' Returns the first matching entity, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey( ByVal accountlockdetailsid As Integer,ByVal connectionStringName As String) As b_AccountLockDetails
        Dim values As List(Of b_AccountLockDetails) = Retrieve(String.Format("AccountLockDetailsId = {0}", accountlockdetailsid), connectionStringName)
        If values.Count = 0 Then 
            Return Nothing
        Else
            Return values(0)
        End If           
    End Function 

    ''' <summary>
    ''' Uses String.Empty so the default connection string name is used.
    ''' </summary>
    Public Shared Function RetrieveByKey( ByVal accountlockdetailsid As Integer) As b_AccountLockDetails
        Dim values As b_AccountLockDetails = RetrieveByKey(accountlockdetailsid, string.empty)
        Return values 
    End Function 
    #End Region

 ''' <summary>
 ''' Reads forward through every row and creates one new entity per row. A DBNull column leaves its
 ''' member at the entity's default. Columns are read by name, so the query must return every column
 ''' read here, including TimeStamp, or indexing the reader throws.
 ''' </summary>
 Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_AccountLockDetails)
        Dim values As New List(Of b_AccountLockDetails)
        Dim b_accountlockdetails As b_AccountLockDetails

        While dataReader.Read()

            b_accountlockdetails = New b_AccountLockDetails()

If Not IsDBNull(dataReader("AccountLockDetailsId")) Then
b_accountlockdetails.AccountLockDetailsId = CType(dataReader("AccountLockDetailsId"), Integer)
End If
If Not IsDBNull(dataReader("AccountId")) Then
b_accountlockdetails.AccountId = CType(dataReader("AccountId"), Integer)
End If
If Not IsDBNull(dataReader("UserId")) Then
b_accountlockdetails.UserId = CType(dataReader("UserId"), Decimal)
End If
If Not IsDBNull(dataReader("BranchId")) Then
b_accountlockdetails.BranchId = CType(dataReader("BranchId"), Integer)
End If
If Not IsDBNull(dataReader("OperationDescription")) Then
b_accountlockdetails.OperationDescription = CType(dataReader("OperationDescription"), String)
End If
' TimeStamp is read as a byte array, but neither Insert nor Update ever writes it.
If Not IsDBNull(dataReader("TimeStamp")) Then
b_accountlockdetails.TimeStamp = CType(dataReader("TimeStamp"), [Byte]())
End If
If Not IsDBNull(dataReader("CreatedBy")) Then
b_accountlockdetails.CreatedBy = CType(dataReader("CreatedBy"), Integer)
End If
If Not IsDBNull(dataReader("CreatedOn")) Then
b_accountlockdetails.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
End If
If Not IsDBNull(dataReader("LastModifiedBy")) Then
b_accountlockdetails.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
End If
If Not IsDBNull(dataReader("LastModifiedOn")) Then
b_accountlockdetails.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
End If

            ' Rows are added in the order the reader returns them, and the query has no ORDER BY,
            ' so that order is set by the database.
            values.Add(b_accountlockdetails)

        End While

        Return values

    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, when the table has no rows. Every public property name
    ''' of the entity must exist as a column in dt, or indexing the row throws. DBNull becomes
    ''' Nothing, and other values are assigned directly, so each column's type must fit the matching
    ''' property's type.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt as DataTable) As List(Of b_AccountLockDetails)

        If dt.Rows.Count = 0 Then 
            Return Nothing
        End If

        Dim b_accountlockdetailsList As List(Of b_AccountLockDetails) = new List(Of b_AccountLockDetails)
        ' This first instance only supplies the property list through GetType; each row then gets
        ' a fresh instance.
        Dim b_accountlockdetails As b_AccountLockDetails = new b_AccountLockDetails()
        Dim properties() As PropertyInfo = b_accountlockdetails.GetType.GetProperties()
        
        Dim objectProperty As PropertyInfo
        Dim dr as DataRow
        For i As Integer = 0 To dt.Rows.Count - 1 Step 1
            dr = dt.Rows(i)
            b_accountlockdetails = new b_AccountLockDetails()
            For Each objectProperty In properties
            If dr(objectProperty.Name) Is DBNull.Value Then
                objectProperty.SetValue(b_accountlockdetails,Nothing,Nothing)
            Else
                objectProperty.SetValue(b_accountlockdetails,dr(objectProperty.Name),Nothing)        
            End If
            Next
            b_accountlockdetailsList.add(b_accountlockdetails)    
        Next
        b_accountlockdetails = Nothing
        properties = Nothing

               
        Return b_accountlockdetailsList
    End Function


    
    ''' <summary>
    ''' Returns Nothing for an empty list. The columns are taken from the public properties of the
    ''' first item, and every item is assumed to be of that same type.
    ''' </summary>
    Public Shared Function ToDataTable(b_accountlockdetailsList As List(Of b_AccountLockDetails)) As DataTable
        If b_accountlockdetailsList.Count = 0 Then 
            Return Nothing
        End If 
        Dim properties() As PropertyInfo = b_accountlockdetailsList(0).GetType.GetProperties()
        Dim dt As DataTable = new DataTable()
        For Each info as PropertyInfo in properties
                ' For a Nullable(Of T) property, the type name reads like
                ' "System.Nullable`1[System.Int32]". Taking the text from "[" and removing the
                ' brackets gives "System.Int32", so the column gets the underlying type, since
                ' DataColumn does not accept Nullable types. TimeStamp's Byte() is not generic and
                ' is used as is.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(new DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(new DataColumn(info.Name, info.PropertyType))
                End If
        Next
        Dim objectProperty As PropertyInfo
        Dim dr As DataRow
        For Each obj as b_AccountLockDetails In b_accountlockdetailsList
            dr = dt.NewRow()
            For Each objectProperty In properties
                ' A property value of Nothing is stored as DBNull, so unset nullable members
                ' appear as null cells in the row.
                If objectProperty.GetValue(obj,Nothing) Is Nothing Then
                    dr(objectProperty.Name) = DBNull.Value 
                Else
                    dr(objectProperty.Name) = objectProperty.GetValue(obj,Nothing)
                End If
            Next
            ' Rows are added in list order, so row i of the table matches item i of the list.
            dt.rows.add(dr)   
        Next
        dr = Nothing
        properties = Nothing

        Return dt
    End Function

End Class
End Namespace
