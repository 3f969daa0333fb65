Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Shared data access routines for the c_CCAddLimit table. Every public Insert, Update and Delete
''' overload fills in defaults for the transaction, the connection string name and the criteria,
''' then forwards to one full-signature method. The Retrieve family reads rows back into
''' Model.c_CCAddLimit objects through BuildList, and the two conversion helpers move objects to and
''' from a DataTable by reflection.
''' </summary>
Public Class c_CCAddLimitDalc
    ''' <summary>
    ''' Runs with no transaction on the configured connection. The generated key lands in the local
    ''' rowsAffected through the ByRef argument and is then dropped, so a caller that needs the new
    ''' key must use an overload that takes CcAddLimitId.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_ccaddlimit As Model.c_CCAddLimit) 
        Dim rowsAffected As Integer = 0
        Insert((c_ccaddlimit), Nothing, String.Empty, rowsAffected)
    End Sub 

    ''' <summary>
    ''' Same as the single-argument form, but against the named connection string; the generated key
    ''' is again discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal connectionStringName As String) 
        Dim rowsAffected As Integer = 0
        Insert((c_ccaddlimit), Nothing, connectionStringName, rowsAffected)
    End Sub 

    ''' <summary>
    ''' Returns the identity of the new row through the ByRef CcAddLimitId, using the configured
    ''' connection and no transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByRef CcAddLimitId As Integer) 
       Insert(c_ccaddlimit, Nothing, String.Empty, CcAddLimitId)
    End Sub 

    Public Shared Sub Insert(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal connectionStringName As String, ByRef CcAddLimitId As Integer) 
       Insert(c_ccaddlimit, Nothing, connectionStringName, CcAddLimitId)
    End Sub 

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection name. The caller keeps
    ''' ownership of that transaction and must commit or roll it back.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal transaction As DbTransaction, ByRef CcAddLimitId As Integer) 
        Insert(c_ccaddlimit, transaction, String.Empty, CcAddLimitId)
    End Sub 


    ''' <summary>
    ''' Takes a transaction and a connection name but, like the first overloads, writes the new key
    ''' into a local and discards it.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) 
        Dim rowsAffected As Integer = 0
        Insert((c_ccaddlimit), transaction, connectionStringName, rowsAffected)
    End Sub 

    Public Shared Sub Insert(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal transaction As DbTransaction) 
        Dim rowsAffected As Integer = 0
        Insert((c_ccaddlimit), transaction, String.Empty, rowsAffected)
    End Sub 

    ''' <summary>
    ''' Builds one parameterised INSERT followed by select scope_identity(), binds every column, and
    ''' returns the generated key through the ByRef CcAddLimitId. Every other Insert overload ends
    ''' here.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CcAddLimitId As Integer) 
        Dim database As Database
        ' Nothing and an empty string both fall back to ConfigManager.ConnectionStringName; any
        ' other value is passed to DatabaseFactory as a configured connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) 
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName) 
        End If

        Dim sqlCommand As DbCommand
        Dim value As Object
        Dim query As New StringBuilder()
           ' The column list and the placeholder list below must keep the same order and count.
           ' Each placeholder name passed to BuildParameterName must match the name later given to
           ' AddInParameter, or the command will fail on an unbound parameter.
           query.Append("insert into c_CCAddLimit(") 
           query.Append("[AccountId], [AddExtentionLimitFlag], [FromDate], [AddLimitSanctionAmount], [SanctionedDate], [Period], [PeriodUnitId], [AddLimitExpiryDate], [ExtraInterestRate], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
           query.Append(") values( ")
           query.AppendFormat("{0}", database.BuildParameterName("AccountId"))
           query.AppendFormat(", {0}", database.BuildParameterName("AddExtentionLimitFlag"))
           query.AppendFormat(", {0}", database.BuildParameterName("FromDate"))
           query.AppendFormat(", {0}", database.BuildParameterName("AddLimitSanctionAmount"))
           query.AppendFormat(", {0}", database.BuildParameterName("SanctionedDate"))
           query.AppendFormat(", {0}", database.BuildParameterName("Period"))
           query.AppendFormat(", {0}", database.BuildParameterName("PeriodUnitId"))
           query.AppendFormat(", {0}", database.BuildParameterName("AddLimitExpiryDate"))
           query.AppendFormat(", {0}", database.BuildParameterName("ExtraInterestRate"))
           query.AppendFormat(", {0}", database.BuildParameterName("PassedBy"))
           query.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
           query.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
           query.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
           query.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
           query.Append(")")                      
           ' The identity query is appended to the same batch, so ExecuteScalar returns the key
           ' produced by this INSERT and not by other sessions. CType then converts that numeric
           ' result to Int32.
           query.Append(" select scope_identity()")
        

        sqlCommand = database.GetSqlStringCommand(query.ToString())
         ' Every column is always bound. A property without a value is sent as DBNull, so the row
         ' gets NULL rather than the column being left out of the INSERT.
         If c_ccaddlimit.AccountId.HasValue Then
            value = c_ccaddlimit.AccountId
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("AccountId"), DbType.Int32, value)
         If c_ccaddlimit.AddExtentionLimitFlag IsNot Nothing Then
            value = c_ccaddlimit.AddExtentionLimitFlag
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("AddExtentionLimitFlag"), DbType.String, value)
         ' For date columns, DateTime.MinValue counts as empty and is stored as NULL. Numeric
         ' properties have no such sentinel in Insert: an Int32.MinValue or Decimal.MinValue is
         ' inserted as that number.
         If c_ccaddlimit.FromDate.HasValue AndAlso c_ccaddlimit.FromDate.Value <> DateTime.MinValue Then
            value = c_ccaddlimit.FromDate
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("FromDate"), DbType.DateTime, value)
         If c_ccaddlimit.AddLimitSanctionAmount.HasValue Then
            value = c_ccaddlimit.AddLimitSanctionAmount
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("AddLimitSanctionAmount"), DbType.Decimal, value)
         If c_ccaddlimit.SanctionedDate.HasValue AndAlso c_ccaddlimit.SanctionedDate.Value <> DateTime.MinValue Then
            value = c_ccaddlimit.SanctionedDate
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("SanctionedDate"), DbType.DateTime, value)
         If c_ccaddlimit.Period.HasValue Then
            value = c_ccaddlimit.Period
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("Period"), DbType.Int32, value)
         If c_ccaddlimit.PeriodUnitId.HasValue Then
            value = c_ccaddlimit.PeriodUnitId
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("PeriodUnitId"), DbType.Int32, value)
         If c_ccaddlimit.AddLimitExpiryDate.HasValue AndAlso c_ccaddlimit.AddLimitExpiryDate.Value <> DateTime.MinValue Then
            value = c_ccaddlimit.AddLimitExpiryDate
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("AddLimitExpiryDate"), DbType.DateTime, value)
         If c_ccaddlimit.ExtraInterestRate.HasValue Then
            value = c_ccaddlimit.ExtraInterestRate
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("ExtraInterestRate"), DbType.Decimal, value)
         If c_ccaddlimit.PassedBy.HasValue Then
            value = c_ccaddlimit.PassedBy
        Else 
            value = DBNull.Value
        End If
        ' PassedBy is bound as Decimal, which matches BuildList reading the column back as
        ' Decimal.
        database.AddInParameter(sqlCommand, database.BuildParameterName("PassedBy"), DbType.Decimal, value)
         If c_ccaddlimit.CreatedBy.HasValue Then
            value = c_ccaddlimit.CreatedBy
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, value)
         If c_ccaddlimit.CreatedOn.HasValue AndAlso c_ccaddlimit.CreatedOn.Value <> DateTime.MinValue Then
            value = c_ccaddlimit.CreatedOn
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, value)
         If c_ccaddlimit.LastModifiedBy.HasValue Then
            value = c_ccaddlimit.LastModifiedBy
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
         If c_ccaddlimit.LastModifiedOn.HasValue AndAlso c_ccaddlimit.LastModifiedOn.Value <> DateTime.MinValue Then
            value = c_ccaddlimit.LastModifiedOn
        Else 
            value = DBNull.Value
        End If
        database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
        ' Without a transaction, the Database object supplies its own connection. With one, the
        ' command runs on the transaction's connection, so the database object should have been
        ' created for the same connection string.
        Try
            If transaction Is Nothing Then
                CcAddLimitId = CType(database.ExecuteScalar(sqlCommand), Int32)
            Else
                CcAddLimitId = CType(database.ExecuteScalar(sqlCommand, transaction), Int32)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A transactional connection
            ' must stay open until the caller commits or rolls back.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.state = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Sub 

    ''' <summary>
    ''' Updates the row whose key is c_ccaddlimit.CcAddLimitId, with no transaction on the
    ''' configured connection. It returns the number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal c_ccaddlimit As Model.c_CCAddLimit) As Integer
        Dim rowsAffected As Integer = Update(c_ccaddlimit, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Update(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer = Update(c_ccaddlimit, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Update(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Update(c_ccaddlimit, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' The criteria overloads replace the key filter with the given text as the WHERE condition, so
    ''' one call can change many rows or none.
    ''' </summary>
    Public Shared Function Update(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal criteria As String) As Integer
        Dim rowsAffected As Integer = Update(c_ccaddlimit, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Update(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Update(c_ccaddlimit, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function

    Public Shared Function Update(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer = Update(c_ccaddlimit, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' Builds a SET clause that holds only the properties that have values. A property left as
    ''' Nothing keeps its stored column value, and a property holding the MinValue sentinel clears
    ''' its column to NULL. Every other Update overload ends here.
    ''' </summary>
    Public Shared Function Update(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) 
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName) 
        End If

        Dim sqlCommand As DbCommand
        ' At this point query holds only the assignments. The statement prefix is added after the
        ' emptiness check below, so it never counts as content.
        Dim query As New StringBuilder()
        
         ' Each block adds a comma only when an assignment already precedes it. This keeps the
         ' list well formed whichever subset of properties is set, including when the first
         ' properties are Nothing.
         If c_ccaddlimit.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("AccountId = {0}", database.BuildParameterName("AccountId"))
         End If
         If c_ccaddlimit.AddExtentionLimitFlag IsNot Nothing Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("AddExtentionLimitFlag = {0}", database.BuildParameterName("AddExtentionLimitFlag"))
         End If
         ' Unlike Insert, a date equal to DateTime.MinValue still produces an assignment here. The
         ' parameter step below then binds DBNull to it, which sets the column to NULL.
         If c_ccaddlimit.FromDate.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("FromDate = {0}", database.BuildParameterName("FromDate"))
         End If
         If c_ccaddlimit.AddLimitSanctionAmount.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("AddLimitSanctionAmount = {0}", database.BuildParameterName("AddLimitSanctionAmount"))
         End If
         If c_ccaddlimit.SanctionedDate.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("SanctionedDate = {0}", database.BuildParameterName("SanctionedDate"))
         End If
         If c_ccaddlimit.Period.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("Period = {0}", database.BuildParameterName("Period"))
         End If
         If c_ccaddlimit.PeriodUnitId.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("PeriodUnitId = {0}", database.BuildParameterName("PeriodUnitId"))
         End If
         If c_ccaddlimit.AddLimitExpiryDate.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("AddLimitExpiryDate = {0}", database.BuildParameterName("AddLimitExpiryDate"))
         End If
         If c_ccaddlimit.ExtraInterestRate.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("ExtraInterestRate = {0}", database.BuildParameterName("ExtraInterestRate"))
         End If
         If c_ccaddlimit.PassedBy.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("PassedBy = {0}", database.BuildParameterName("PassedBy"))
         End If
         If c_ccaddlimit.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
         End If
         If c_ccaddlimit.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
         End If
         If c_ccaddlimit.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
         End If
         If c_ccaddlimit.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(query.ToString()) Then
                query.Append(", ")
            End If
            query.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
         End If

        ' When no property has a value, there is nothing to set and 0 is returned without sending
        ' any command.
        If query.Length = 0 Then
            Return 0
        End If

        ' An empty criteria selects the row by key, and the matching key parameter is bound
        ' further down. Otherwise the criteria text becomes the whole WHERE condition and no key
        ' parameter is added.
        If String.IsNullOrEmpty(criteria) Then
            query.AppendFormat("  where  CcAddLimitId = {0}", database.BuildParameterName("CcAddLimitId"))
        Else
            query.AppendFormat(" where {0}", criteria)
        End If
        ' Example: AccountId = 5, FromDate = DateTime.MinValue, everything else Nothing, no
        ' criteria. The result is "update c_CCAddLimit set AccountId = p, FromDate = p  where
        ' CcAddLimitId = p", with each p the provider's parameter name and FromDate bound as NULL.
        query.Insert(0, "update c_CCAddLimit set ")
        sqlCommand = database.GetSqlStringCommand(query.ToString())
        
       ' Parameters are added under exactly the same HasValue or IsNot Nothing conditions used to
       ' build the SET clause, so every placeholder gets a value. Int32.MinValue, Decimal.MinValue
       ' and DateTime.MinValue are bound as DBNull and clear the column.
       If c_ccaddlimit.AccountId.HasValue Then 
            If c_ccaddlimit.AccountId.Value = Int32.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("AccountId"), DbType.Int32, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("AccountId"), DbType.Int32, c_ccaddlimit.AccountId) 
            End If 
        End if
       ' The string column has no sentinel. Only Nothing leaves it unchanged, and an empty string
       ' is written as an empty string.
       If c_ccaddlimit.AddExtentionLimitFlag IsNot Nothing Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("AddExtentionLimitFlag"), DbType.String, c_ccaddlimit.AddExtentionLimitFlag) 
        End if
       If c_ccaddlimit.FromDate.HasValue Then 
            If c_ccaddlimit.FromDate.Value = DateTime.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("FromDate"), DbType.DateTime, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("FromDate"), DbType.DateTime, c_ccaddlimit.FromDate) 
            End If 
        End if
       If c_ccaddlimit.AddLimitSanctionAmount.HasValue Then 
            If c_ccaddlimit.AddLimitSanctionAmount.Value = Decimal.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("AddLimitSanctionAmount"), DbType.Decimal, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("AddLimitSanctionAmount"), DbType.Decimal, c_ccaddlimit.AddLimitSanctionAmount) 
            End If 
        End if
       If c_ccaddlimit.SanctionedDate.HasValue Then 
            If c_ccaddlimit.SanctionedDate.Value = DateTime.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("SanctionedDate"), DbType.DateTime, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("SanctionedDate"), DbType.DateTime, c_ccaddlimit.SanctionedDate) 
            End If 
        End if
       If c_ccaddlimit.Period.HasValue Then 
            If c_ccaddlimit.Period.Value = Int32.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("Period"), DbType.Int32, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("Period"), DbType.Int32, c_ccaddlimit.Period) 
            End If 
        End if
       If c_ccaddlimit.PeriodUnitId.HasValue Then 
            If c_ccaddlimit.PeriodUnitId.Value = Int32.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("PeriodUnitId"), DbType.Int32, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("PeriodUnitId"), DbType.Int32, c_ccaddlimit.PeriodUnitId) 
            End If 
        End if
       If c_ccaddlimit.AddLimitExpiryDate.HasValue Then 
            If c_ccaddlimit.AddLimitExpiryDate.Value = DateTime.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("AddLimitExpiryDate"), DbType.DateTime, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("AddLimitExpiryDate"), DbType.DateTime, c_ccaddlimit.AddLimitExpiryDate) 
            End If 
        End if
       If c_ccaddlimit.ExtraInterestRate.HasValue Then 
            If c_ccaddlimit.ExtraInterestRate.Value = Decimal.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("ExtraInterestRate"), DbType.Decimal, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("ExtraInterestRate"), DbType.Decimal, c_ccaddlimit.ExtraInterestRate) 
            End If 
        End if
       If c_ccaddlimit.PassedBy.HasValue Then 
            If c_ccaddlimit.PassedBy.Value = Decimal.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("PassedBy"), DbType.Decimal, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("PassedBy"), DbType.Decimal, c_ccaddlimit.PassedBy) 
            End If 
        End if
       If c_ccaddlimit.CreatedBy.HasValue Then 
            If c_ccaddlimit.CreatedBy.Value = Int32.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, c_ccaddlimit.CreatedBy) 
            End If 
        End if
       If c_ccaddlimit.CreatedOn.HasValue Then 
            If c_ccaddlimit.CreatedOn.Value = DateTime.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, c_ccaddlimit.CreatedOn) 
            End If 
        End if
       If c_ccaddlimit.LastModifiedBy.HasValue Then 
            If c_ccaddlimit.LastModifiedBy.Value = Int32.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, c_ccaddlimit.LastModifiedBy) 
            End If 
        End if
       If c_ccaddlimit.LastModifiedOn.HasValue Then 
            If c_ccaddlimit.LastModifiedOn.Value = DateTime.MinValue Then 
                database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.value) 
            Else 
                database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_ccaddlimit.LastModifiedOn) 
            End If 
        End if

        ' This mirrors the WHERE choice above. The key is bound only when the key filter was used,
        ' and both checks must change together.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(sqlCommand, database.BuildParameterName("CcAddLimitId"), DbType.Int32, c_ccaddlimit.CcAddLimitId)
        End If

        Dim rowsAffected As Integer = 0

        ' Execution and cleanup follow the same pattern as Insert: the connection is closed
        ' afterwards only when no caller transaction owns it.
        Try
            If transaction Is Nothing Then
                rowsAffected = database.ExecuteNonQuery(sqlCommand)
            Else
                rowsAffected = database.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
           
            Throw ex
        Finally
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.state = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
        ' A result of 0 means the WHERE condition matched no row, or the method returned early
        ' because nothing was set.
        Return rowsAffected
    End Function


    ''' <summary>
    ''' Deletes the row whose key is c_ccaddlimit.CcAddLimitId, with no transaction on the
    ''' configured connection.
    ''' </summary>
    Public Shared Function Delete(ByVal c_ccaddlimit As Model.c_CCAddLimit) As Integer
        Dim rowsAffected As Integer = Delete(c_ccaddlimit, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Delete(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer = Delete(c_ccaddlimit, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Delete(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Delete(c_ccaddlimit, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' The criteria-only overloads pass Nothing for the entity. The entity is read only when
    ''' criteria is empty, so these overloads rely on a non-empty criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' Issues one DELETE filtered either by the entity's key or by the criteria text, and returns
    ''' the number of rows removed. Every other Delete overload ends here.
    ''' </summary>
    Public Shared Function Delete(ByVal c_ccaddlimit As Model.c_CCAddLimit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) 

        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName) 
        End If

        Dim sqlCommand As DbCommand
        Dim query As New StringBuilder()
        query.AppendFormat("delete from c_CCAddLimit")
        ' With criteria, the text is placed after "where" unchanged, so its condition decides how
        ' many rows go.
        If String.IsNullOrEmpty(criteria) Then
            query.AppendFormat(" where CcAddLimitId =  {0}", database.BuildParameterName("CcAddLimitId"))
        Else
            query.AppendFormat(" where {0}", criteria)
        End If
        sqlCommand = database.GetSqlStringCommand(query.ToString())
        ' The key parameter is bound only on the key path, matching the placeholder written just
        ' above.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(sqlCommand, database.BuildParameterName("CcAddLimitId"), DbType.Int32, c_ccaddlimit.CcAddLimitId)
        End If

        Dim rowsAffected As Integer = 0

        Try
            If transaction Is Nothing Then
                rowsAffected = database.ExecuteNonQuery(sqlCommand)
            Else
                rowsAffected = database.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
           
            Throw ex
        Finally
            ' The connection is closed only outside a transaction, as in Insert and Update, so the
            ' caller's transaction can still commit or roll back the delete.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.state = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
        Return rowsAffected
    End Function

    ''' <summary>
    ''' Selects every column of c_CCAddLimit. Empty or Nothing criteria returns all rows, and any
    ''' other text is appended after "where". A blank connection name falls back to the configured
    ''' default.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.c_CCAddLimit)
        Dim query As String = "select * from c_CCAddLimit"
        If Not String.IsNullOrEmpty(criteria) Then
            query += " where " & criteria
        End If

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) 
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName) 
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the reader to its end before returning, so closing the reader in
            ' Finally does not cut the list short.
            dataReader = database.ExecuteReader(System.Data.CommandType.Text, query)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of the table using the configured connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Model.c_CCAddLimit)
        Dim c_ccaddlimitList As List(Of Model.c_CCAddLimit) = Retrieve(String.Empty, String.Empty)
       
        Return c_ccaddlimitList
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.c_CCAddLimit)
        Dim c_ccaddlimitList As List(Of Model.c_CCAddLimit) = Retrieve(criteria, String.Empty)

        Return c_ccaddlimitList
    End Function


''' <summary>
''' The key is formatted into the criteria text. For ccaddlimitid 42 the query becomes "select *
''' from c_CCAddLimit where CcAddLimitId = 42". The method returns the first match, or Nothing when
''' no row matches.
''' </summary>
Public Shared Function RetrieveByKey(ByVal ccaddlimitid As Int32, ByVal connectionStringName As String) As Model.c_CCAddLimit
    Dim c_ccaddlimitList As List(Of Model.c_CCAddLimit) = Retrieve(String.Format("CcAddLimitId = {0}", ccaddlimitid), connectionStringName)
    If c_ccaddlimitList.Count = 0 Then
        Return Nothing
    End If
    Return c_ccaddlimitList(0)
End Function

''' <summary>
''' Key lookup on the configured connection; it returns Nothing when the key does not exist.
''' </summary>
Public Shared Function RetrieveByKey(ByVal ccaddlimitid As Int32) As Model.c_CCAddLimit
    Dim c_ccaddlimit As Model.c_CCAddLimit = RetrieveByKey(ccaddlimitid, String.Empty)
   
    Return c_ccaddlimit
End Function


    ''' <summary>
    ''' Turns each row of the reader into a new Model.c_CCAddLimit and returns them in reader order.
    ''' An empty result gives an empty list, not Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Model.c_CCAddLimit)
        Dim c_ccaddlimitList As New List(Of Model.c_CCAddLimit)
        Dim c_ccaddlimit As Model.c_CCAddLimit
        While dataReader.Read()
            c_ccaddlimit = New Model.c_CCAddLimit()
            ' A NULL column leaves its property at the value the constructor gave it. Every column
            ' named here must exist in the result set, which the select * query provides.
            If Not DBNull.Value.Equals(dataReader("CcAddLimitId")) Then
                c_ccaddlimit.CcAddLimitId =(CType(dataReader("CcAddLimitId"),Int32)) 
            End If
            If Not DBNull.Value.Equals(dataReader("AccountId")) Then
                c_ccaddlimit.AccountId =(CType(dataReader("AccountId"),Int32)) 
            End If
            If Not DBNull.Value.Equals(dataReader("AddExtentionLimitFlag")) Then
                c_ccaddlimit.AddExtentionLimitFlag =(CType(dataReader("AddExtentionLimitFlag"),String)) 
            End If
            If Not DBNull.Value.Equals(dataReader("FromDate")) Then
                c_ccaddlimit.FromDate =(CType(dataReader("FromDate"),DateTime)) 
            End If
            If Not DBNull.Value.Equals(dataReader("AddLimitSanctionAmount")) Then
                c_ccaddlimit.AddLimitSanctionAmount =(CType(dataReader("AddLimitSanctionAmount"),Decimal)) 
            End If
            If Not DBNull.Value.Equals(dataReader("SanctionedDate")) Then
                c_ccaddlimit.SanctionedDate =(CType(dataReader("SanctionedDate"),DateTime)) 
            End If
            If Not DBNull.Value.Equals(dataReader("Period")) Then
                c_ccaddlimit.Period =(CType(dataReader("Period"),Int32)) 
            End If
            If Not DBNull.Value.Equals(dataReader("PeriodUnitId")) Then
                c_ccaddlimit.PeriodUnitId =(CType(dataReader("PeriodUnitId"),Int32)) 
            End If
            If Not DBNull.Value.Equals(dataReader("AddLimitExpiryDate")) Then
                c_ccaddlimit.AddLimitExpiryDate =(CType(dataReader("AddLimitExpiryDate"),DateTime)) 
            End If
            If Not DBNull.Value.Equals(dataReader("ExtraInterestRate")) Then
                c_ccaddlimit.ExtraInterestRate =(CType(dataReader("ExtraInterestRate"),Decimal)) 
            End If
            If Not DBNull.Value.Equals(dataReader("PassedBy")) Then
                ' PassedBy is read as Decimal, consistent with how Insert and Update bind it.
                c_ccaddlimit.PassedBy =(CType(dataReader("PassedBy"),Decimal)) 
            End If
            If Not DBNull.Value.Equals(dataReader("CreatedBy")) Then
                c_ccaddlimit.CreatedBy =(CType(dataReader("CreatedBy"),Int32)) 
            End If
            If Not DBNull.Value.Equals(dataReader("CreatedOn")) Then
                c_ccaddlimit.CreatedOn =(CType(dataReader("CreatedOn"),DateTime)) 
            End If
            If Not DBNull.Value.Equals(dataReader("LastModifiedBy")) Then
                c_ccaddlimit.LastModifiedBy =(CType(dataReader("LastModifiedBy"),Int32)) 
            End If
            If Not DBNull.Value.Equals(dataReader("LastModifiedOn")) Then
                c_ccaddlimit.LastModifiedOn =(CType(dataReader("LastModifiedOn"),DateTime)) 
            End If
            ' A fresh object is created per row, so each list entry is independent.
            c_ccaddlimitList.Add(c_ccaddlimit)
        End While
        Return c_ccaddlimitList
    End Function

    ''' <summary>
    ''' Maps each DataRow to a Model.c_CCAddLimit by matching every public property name to a column
    ''' of the same name. A table with zero rows returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.c_CCAddLimit)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim c_ccaddlimitList As New List(Of Model.c_CCAddLimit)
        Dim c_ccaddlimit As New Model.c_CCAddLimit
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim properties As PropertyInfo() = c_ccaddlimit.[GetType]().GetProperties()
        For Each dr As DataRow In dt.Rows
            c_ccaddlimit = New Model.c_CCAddLimit()
            For Each [property] As PropertyInfo In properties
                ' DBNull sets the property to Nothing. Any other value is assigned as is, so the
                ' column's type must be assignable to the property's type, and a missing column
                ' makes the DataRow indexer throw.
                If dr([property].Name) Is DBNull.Value Then
                    [property].SetValue(c_ccaddlimit, Nothing, Nothing)
                Else
                    [property].SetValue(c_ccaddlimit, dr([property].Name), Nothing)
                End If
            Next
            c_ccaddlimitList.Add(c_ccaddlimit)
        Next
        c_ccaddlimit = Nothing
        properties = Nothing
        Return c_ccaddlimitList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per list item. An empty
    ''' list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal c_ccaddlimitList As List(Of Model.c_CCAddLimit)) As DataTable
        If c_ccaddlimitList.Count = 0 Then
            Return Nothing
        End If
        Dim c_ccaddlimit As Model.c_CCAddLimit
        Dim dr As DataRow
        ' The schema comes from the runtime type of the first element, so every item in the list
        ' is expected to expose the same properties.
        Dim properties As PropertyInfo() = c_ccaddlimitList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        For x As Integer = 0 To properties.Length - 1
            Dim [property] As PropertyInfo = properties(x)
            ' DataColumn cannot use Nullable(Of T), so the inner type name is cut out of the
            ' type's text. For example, "System.Nullable`1[System.Int32]" is reduced to
            ' "System.Int32" and resolved case-insensitively without throwing.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next
        For i As Integer = 0 To c_ccaddlimitList.Count - 1
            c_ccaddlimit = c_ccaddlimitList(i)
            dr = dt.NewRow()

            For Each [property] As PropertyInfo In properties
                ' A property value of Nothing is stored as DBNull, so empty nullable properties
                ' become NULL cells.
                If [property].GetValue(c_ccaddlimit, Nothing) Is Nothing Then
                    dr([property].Name) = Convert.DBNull
                Else
                    dr([property].Name) = [property].GetValue(c_ccaddlimit, Nothing)
                End If
            Next
            ' Rows are added in list order, so row i corresponds to c_ccaddlimitList(i).
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        properties = Nothing
        Return dt
    End Function
End Class
End Namespace
