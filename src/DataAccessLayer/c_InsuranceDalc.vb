Option Strict Off
Option Explicit On


Imports System
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Holds only shared methods: Insert, Update, Delete and Retrieve each create their own Database
''' from a connection string name and run SQL text built inside the method, while BuildList,
''' ToListOfObjects and ToDataTable map between c_Insurance objects and rows, so no state carries
''' from one call to the next.
''' </summary>
Public Class c_InsuranceDalc

    ''' <summary>
    ''' Overloaded method of Insert().
    ''' </summary>
    Public Shared Sub Insert(ByVal c_insurance As c_Insurance)

        ' Literal Nothing passed to the ByRef InsuranceId becomes a temporary 0 in VB, so the key
        ' generated by the full overload is written to that temporary and never reaches this
        ' caller.
        Insert(c_insurance, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Overloaded method of Insert().
    ''' </summary>
    Public Shared Sub Insert(ByVal c_insurance As c_Insurance, ByVal connectionStringName As String)

        ' The named connection string is used, but the generated key is discarded as in the
        ' single-argument overload, because Nothing is passed for the ByRef id.
        Insert(c_insurance, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Overloaded method of Insert().
    ''' </summary>
    Public Shared Sub Insert(ByVal c_insurance As c_Insurance, ByRef InsuranceId As Integer)

        ' The caller's variable is passed ByRef, so after the call it holds the identity value the
        ' insert produced, read from the default connection string.
        Insert(c_insurance, Nothing, String.Empty, InsuranceId)
    End Sub

    ''' <summary>
    ''' Overloaded method of Insert().
    ''' </summary>
    Public Shared Sub Insert(ByVal c_insurance As c_Insurance, ByVal connectionStringName As String, ByRef InsuranceId As Integer)

        ' Both the named connection string and the ByRef key flow through, so the caller gets back
        ' the generated InsuranceId.
        Insert(c_insurance, Nothing, connectionStringName, InsuranceId)
    End Sub

    ''' <summary>
    ''' Overloaded method of Insert().
    ''' </summary>
    Public Shared Sub Insert(ByVal c_insurance As c_Insurance, ByVal transaction As DbTransaction, ByRef InsuranceId As Integer)

        ' An empty connection string name makes the full overload fall back to
        ' ConfigManager.ConnectionStringName; the insert joins the caller's transaction and the
        ' new key is returned ByRef.
        Insert(c_insurance, transaction, String.Empty, InsuranceId)
    End Sub

    ''' <summary>
    ''' Overloaded method of Insert().
    ''' </summary>
    Public Shared Sub Insert(ByVal c_insurance As c_Insurance, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        ' Runs inside the caller's transaction; the generated key is not returned because Nothing
        ' stands in for the ByRef id.
        Insert(c_insurance, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Overloaded method of Insert().
    ''' </summary>
    Public Shared Sub Insert(ByVal c_insurance As c_Insurance, ByVal transaction As DbTransaction)

        ' Uses the default connection string inside the given transaction and discards the
        ' generated key.
        Insert(c_insurance, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a record into the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Sub Insert(ByVal c_insurance As c_Insurance, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef InsuranceId As Integer)

        ' The full Insert overload that every other Insert overload ends in; all sixteen columns
        ' except InsuranceId are always written, with unset values sent as NULL.
        Dim db As Database
        ' An empty or Nothing name selects the configured default connection, so callers that pass
        ' String.Empty and callers that pass Nothing behave the same.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim param As Object


        ' The column list and the values list must stay in the same order, because the INSERT
        ' matches values to columns by position and not by parameter name.
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into c_Insurance(")
        sqlCommand.Append("[AccountId], [InsuranceCompanyName], [AddressId], [PolicyNumber], [PolicyStartDate], [PolicyEndDate], [InsuranceAmount], [PremiumAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Address], [Remarks], [SurrenderValue], [SurrenderDate]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, for example AccountId becomes
        ' @AccountId on SQL Server, and the same call is repeated when each parameter is added so
        ' the names line up.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InsuranceCompanyName"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AddressId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PolicyNumber"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PolicyStartDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PolicyEndDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InsuranceAmount"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PremiumAmount"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Address"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SurrenderValue"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SurrenderDate"))
        sqlCommand.Append(")")
        ' The SELECT runs in the same batch as the INSERT, so scope_identity() returns the
        ' identity generated by this statement and not one produced by a trigger or by another
        ' session.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
        ' A Nothing property is sent as DBNull.Value because a null value cannot be bound
        ' directly; the column is then stored as NULL.
        If (c_insurance.AccountId Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.AccountId
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, param)

        If (c_insurance.InsuranceCompanyName Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.InsuranceCompanyName
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("InsuranceCompanyName"), DbType.String, param)

        If (c_insurance.AddressId Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.AddressId
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, param)

        If (c_insurance.PolicyNumber Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.PolicyNumber
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PolicyNumber"), DbType.String, param)

        ' DateTime.MinValue counts as no date and is stored as NULL, just like Nothing; a caller
        ' cannot store that exact date through this method.
        If (c_insurance.PolicyStartDate Is Nothing OrElse c_insurance.PolicyStartDate.Value = DateTime.MinValue) Then
            param = DBNull.Value
        Else
            param = c_insurance.PolicyStartDate
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PolicyStartDate"), DbType.DateTime, param)

        If (c_insurance.PolicyEndDate Is Nothing OrElse c_insurance.PolicyEndDate.Value = DateTime.MinValue) Then
            param = DBNull.Value
        Else
            param = c_insurance.PolicyEndDate
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PolicyEndDate"), DbType.DateTime, param)

        ' Unlike Update, Insert treats only Nothing as missing for numbers: Decimal.MinValue or
        ' Integer.MinValue would be sent as ordinary values here.
        If (c_insurance.InsuranceAmount Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.InsuranceAmount
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("InsuranceAmount"), DbType.Decimal, param)

        If (c_insurance.PremiumAmount Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.PremiumAmount
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PremiumAmount"), DbType.Decimal, param)

        If (c_insurance.CreatedBy Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.CreatedBy
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

        ' CreatedOn is taken from the object as given; nothing here sets a timestamp, so a caller
        ' that leaves it unset gets NULL in the column.
        If (c_insurance.CreatedOn Is Nothing OrElse c_insurance.CreatedOn.Value = DateTime.MinValue) Then
            param = DBNull.Value
        Else
            param = c_insurance.CreatedOn
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

        If (c_insurance.LastModifiedBy Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.LastModifiedBy
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

        If (c_insurance.LastModifiedOn Is Nothing OrElse c_insurance.LastModifiedOn.Value = DateTime.MinValue) Then
            param = DBNull.Value
        Else
            param = c_insurance.LastModifiedOn
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

        If (c_insurance.Address Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.Address
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Address"), DbType.String, param)

        If (c_insurance.Remarks Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.Remarks
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, param)

        If (c_insurance.SurrenderValue Is Nothing) Then
            param = DBNull.Value
        Else
            param = c_insurance.SurrenderValue
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SurrenderValue"), DbType.Decimal, param)

        If (c_insurance.SurrenderDate Is Nothing OrElse c_insurance.SurrenderDate.Value = DateTime.MinValue) Then
            param = DBNull.Value
        Else
            param = c_insurance.SurrenderDate
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SurrenderDate"), DbType.DateTime, param)

        ' With no transaction, the Database object opens and manages its own connection; with a
        ' transaction, the command runs on the transaction's connection.
        Try
            If transaction Is Nothing Then
               ' scope_identity() returns a numeric value, and CInt narrows it to Integer; for
               ' example an identity of 1057 comes back as the Integer 1057 in InsuranceId.
               InsuranceId = CInt(db.ExecuteScalar(dbCommand))
            Else
               InsuranceId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch exp As Exception
            ' The exception is thrown again so that the Finally block below still runs before the
            ' error reaches the caller.
            Throw (exp)
        Finally
            ' The connection is closed only when this method owns it; inside a transaction it
            ' belongs to the caller and must stay open for the later commands and the commit.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Update(ByVal c_insurance As c_Insurance) As Integer

        ' No criteria is given, so the full overload matches the row on c_insurance.InsuranceId
        ' and uses the default connection string.
        Return Update(c_insurance, Nothing,Nothing,String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Update(ByVal c_insurance As c_Insurance,ByVal transaction As DbTransaction) As Integer

        ' The row is matched by c_insurance.InsuranceId, and the update runs inside the caller's
        ' transaction.
        Return Update(c_insurance, Nothing,transaction,String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Update(ByVal c_insurance As c_Insurance,ByVal transaction As DbTransaction,ByVal connectionStringName As String) As Integer

        ' Matches by primary key within the transaction; connectionStringName is used only to
        ' create the Database, while the SQL itself runs on the transaction's connection.
        Return Update(c_insurance, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Update(ByVal c_insurance As c_Insurance,ByVal criteria As String) As Integer

        ' The criteria text replaces the primary-key match, so every row it selects receives the
        ' same new values.
        Return Update(c_insurance, criteria, Nothing,String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Update(ByVal c_insurance As c_Insurance,ByVal criteria As String,ByVal connectionStringName As String) As Integer

        ' Matches rows by the given criteria, using the named connection instead of the default
        ' one.
        Return Update(c_insurance, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Update(ByVal c_insurance As c_Insurance,ByVal criteria As String,ByVal transaction As DbTransaction) As Integer

        ' Criteria-based update inside the caller's transaction, using the default connection
        ' string.
        Return Update(c_insurance, criteria,transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Update(ByVal c_insurance As c_Insurance,ByVal criteria As String,ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' The full Update overload; only non-Nothing properties become SET assignments, so Nothing
        ' means "leave this column unchanged" rather than "set it to NULL".
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        ' The SET clause is built first and the "update c_Insurance set " prefix is inserted at
        ' position 0 afterwards, which lets an empty clause be detected before any SQL is sent.
        Dim updateCommand As New StringBuilder

        If (Not c_insurance.AccountId Is Nothing) Then
            ' Checking whether the builder is still empty decides whether a separating comma is
            ' needed, so the first assignment gets no leading comma whichever property it comes
            ' from.
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If (Not c_insurance.InsuranceCompanyName Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("InsuranceCompanyName = {0}", db.BuildParameterName("InsuranceCompanyName"))
        End If
        If (Not c_insurance.AddressId Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
        End If
        If (Not c_insurance.PolicyNumber Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("PolicyNumber = {0}", db.BuildParameterName("PolicyNumber"))
        End If
        ' Here a MinValue date still produces an assignment; the parameter step below turns it
        ' into NULL, which is the only way to clear a date column through Update.
        If (Not c_insurance.PolicyStartDate Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("PolicyStartDate = {0}", db.BuildParameterName("PolicyStartDate"))
        End If
        If (Not c_insurance.PolicyEndDate Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("PolicyEndDate = {0}", db.BuildParameterName("PolicyEndDate"))
        End If
        If (Not c_insurance.InsuranceAmount Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("InsuranceAmount = {0}", db.BuildParameterName("InsuranceAmount"))
        End If
        If (Not c_insurance.PremiumAmount Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("PremiumAmount = {0}", db.BuildParameterName("PremiumAmount"))
        End If
        If (Not c_insurance.CreatedBy Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If (Not c_insurance.CreatedOn Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (Not c_insurance.LastModifiedBy Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If (Not c_insurance.LastModifiedOn Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If (Not c_insurance.Address Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("Address = {0}", db.BuildParameterName("Address"))
        End If
        If (Not c_insurance.Remarks Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If (Not c_insurance.SurrenderValue Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("SurrenderValue = {0}", db.BuildParameterName("SurrenderValue"))
        End If
        If (Not c_insurance.SurrenderDate Is Nothing) Then
            If (Not String.IsNullOrEmpty(updateCommand.ToString())) Then
                updateCommand.Append(", ")
            End If
            updateCommand.AppendFormat("SurrenderDate = {0}", db.BuildParameterName("SurrenderDate"))
        End If

        ' When every property is Nothing there is nothing to set, so 0 is returned and no command
        ' is sent to the database.
        If updateCommand.Length = 0 Then
            Return 0
        End If

        ' With no criteria the row is matched by primary key; for example, if only PolicyNumber
        ' and Remarks are set, the SQL becomes "update c_Insurance set PolicyNumber =
        ' @PolicyNumber, Remarks = @Remarks  where  InsuranceId = @InsuranceId".
        If String.IsNullOrEmpty(criteria) Then
            updateCommand.AppendFormat("  where  InsuranceId = {0}", db.BuildParameterName("InsuranceId"))
        Else
            ' The criteria string is inserted into the SQL verbatim after "where", so it must be a
            ' complete SQL condition, such as "AccountId = 5".
            updateCommand.AppendFormat(" where {0}", criteria)
        End If
        updateCommand.Insert(0, "update c_Insurance set ")

        dbCommand = db.GetSqlStringCommand(updateCommand.ToString())
        ' Each parameter is added under the same guard that produced its SET assignment, so the
        ' command has a parameter for every placeholder and none left over.
        If (Not c_insurance.AccountId Is Nothing) Then
            ' Integer.MinValue is the marker for "set this column to NULL", since Nothing already
            ' means "leave the column unchanged".
            If c_insurance.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, c_insurance.AccountId)
            End If
        End If
        ' String columns have no NULL marker: a Nothing string is skipped, and any other value,
        ' including an empty string, is written as it is.
        If (Not c_insurance.InsuranceCompanyName Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("InsuranceCompanyName"), DbType.String, c_insurance.InsuranceCompanyName)
        End If
        If (Not c_insurance.AddressId Is Nothing) Then
            If c_insurance.AddressId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, c_insurance.AddressId)
            End If
        End If
        If (Not c_insurance.PolicyNumber Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PolicyNumber"), DbType.String, c_insurance.PolicyNumber)
        End If
        If (Not c_insurance.PolicyStartDate Is Nothing) Then
            ' A date equal to DateTime.MinValue clears the column to NULL; any other date is
            ' stored as given.
            If DateTime.Compare(c_insurance.PolicyStartDate.Value, DateTime.MinValue) = 0 Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PolicyStartDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PolicyStartDate"), DbType.DateTime, c_insurance.PolicyStartDate)
            End If
        End If
        If (Not c_insurance.PolicyEndDate Is Nothing) Then
            If DateTime.Compare(c_insurance.PolicyEndDate.Value, DateTime.MinValue) = 0 Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PolicyEndDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PolicyEndDate"), DbType.DateTime, c_insurance.PolicyEndDate)
            End If
        End If
        If (Not c_insurance.InsuranceAmount Is Nothing) Then
            ' Decimal.MinValue is the NULL marker for money columns, for example a PremiumAmount
            ' of Decimal.MinValue clears the premium while leaving the other columns alone.
            If Decimal.Compare(c_insurance.InsuranceAmount.Value, Decimal.MinValue) = 0 Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InsuranceAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("InsuranceAmount"), DbType.Decimal, c_insurance.InsuranceAmount)
            End If
        End If
        If (Not c_insurance.PremiumAmount Is Nothing) Then
            If Decimal.Compare(c_insurance.PremiumAmount.Value, Decimal.MinValue) = 0 Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PremiumAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PremiumAmount"), DbType.Decimal, c_insurance.PremiumAmount)
            End If
        End If
        If (Not c_insurance.CreatedBy Is Nothing) Then
            If c_insurance.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_insurance.CreatedBy)
            End If
        End If
        If (Not c_insurance.CreatedOn Is Nothing) Then
            If DateTime.Compare(c_insurance.CreatedOn.Value, DateTime.MinValue) = 0 Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_insurance.CreatedOn)
            End If
        End If
        If (Not c_insurance.LastModifiedBy Is Nothing) Then
            If c_insurance.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_insurance.LastModifiedBy)
            End If
        End If
        If (Not c_insurance.LastModifiedOn Is Nothing) Then
            If DateTime.Compare(c_insurance.LastModifiedOn.Value, DateTime.MinValue) = 0 Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_insurance.LastModifiedOn)
            End If
        End If
        If (Not c_insurance.Address Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Address"), DbType.String, c_insurance.Address)
        End If
        If (Not c_insurance.Remarks Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, c_insurance.Remarks)
        End If
        If (Not c_insurance.SurrenderValue Is Nothing) Then
            If Decimal.Compare(c_insurance.SurrenderValue.Value, Decimal.MinValue) = 0 Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SurrenderValue"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SurrenderValue"), DbType.Decimal, c_insurance.SurrenderValue)
            End If
        End If
        If (Not c_insurance.SurrenderDate Is Nothing) Then
            If DateTime.Compare(c_insurance.SurrenderDate.Value, DateTime.MinValue) = 0 Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SurrenderDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SurrenderDate"), DbType.DateTime, c_insurance.SurrenderDate)
            End If
        End If

        ' The key parameter is added only in the primary-key case, matching the where clause
        ' chosen above; with criteria the statement has no @InsuranceId placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("InsuranceId"), DbType.Int32, c_insurance.InsuranceId)
        End If
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed, so a key that matches no row
                ' returns 0 and raises no error.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch exp As Exception
            Throw (exp)
        Finally
            ' As in Insert, the connection is closed only when no transaction owns it.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deletes a record from the 'c_Insurance' table by its primary key.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Delete(ByVal c_insurance As c_Insurance) As Integer

        ' Deletes by primary key, so c_insurance must not be Nothing; its InsuranceId selects the
        ' row.
        Return  Delete(c_insurance, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the 'c_Insurance' table by its primary key.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Delete(ByVal c_insurance As c_Insurance, ByVal transaction As DbTransaction) As Integer

         ' Primary-key delete inside the caller's transaction.
         Return  Delete(c_insurance, Nothing, transaction,string.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the 'c_Insurance' table by its primary key.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Delete(ByVal c_insurance As c_Insurance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Primary-key delete using the given transaction and connection string name.
        Return  Delete(c_insurance, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes the records of the 'c_Insurance' table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        ' c_insurance is Nothing here, so criteria must be non-empty; an empty criteria string
        ' would make the full overload read InsuranceId from a Nothing object.
        Return Delete(Nothing, criteria,Nothing,String.Empty)
    End Function
    ''' <summary>
    ''' Deletes the records of the 'c_Insurance' table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        ' Criteria-based delete on the named connection.
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function


    ''' <summary>
    ''' Deletes the records of the 'c_Insurance' table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        ' Criteria-based delete inside the caller's transaction.
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Deletes records from the 'c_Insurance' table by primary key or by criteria.
    ''' </summary>
    ''' <param name="c_insurance">The c_insurance.</param>
    Public Shared Function Delete(ByVal c_insurance As c_Insurance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' The full Delete overload: an empty criteria deletes the single row whose key is
        ' c_insurance.InsuranceId, and any other criteria deletes every row it matches.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        sqlCommand.AppendFormat("delete from c_Insurance")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where InsuranceId =  {0}", db.BuildParameterName("InsuranceId"))
        Else
            ' The criteria text is added verbatim, so a condition that is always true, such as "1
            ' = 1", empties the table.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The key parameter is bound only when the where clause above uses the @InsuranceId
        ' placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("InsuranceId"), DbType.Int32, c_insurance.InsuranceId)
        End If
        Try
            If transaction Is Nothing Then
                ' Returns the count of deleted rows; 0 means nothing matched.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch exp As Exception
            Throw (exp)
        Finally
            ' The caller's transaction keeps its connection open; otherwise an open connection is
            ' closed here.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Selects records from the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_Insurance)

        ' Uses select *, so BuildList reads the columns by name and does not depend on their
        ' order.
        Dim selectCommand As String = "select * from c_Insurance"
        If Not String.IsNullOrEmpty(criteria) Then
            ' An empty or Nothing criteria leaves out the where clause and returns the whole
            ' table; any other criteria is added verbatim.
            selectCommand += (" where " + criteria)
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As IDataReader = Nothing
        Try
            ' The reader is read to the end by BuildList before the Finally block closes it, so
            ' the returned list does not depend on the connection staying open.
            dataReader = db.ExecuteReader(CommandType.Text, selectCommand)
            Return BuildList(dataReader)
        Catch exp As Exception
            Throw (exp)
        Finally
            ' The reader may still be Nothing if ExecuteReader failed, hence the check before
            ' closing it.
            If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Selects all records from the 'c_Insurance' table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of c_Insurance)

        ' Empty criteria and an empty connection name mean all rows from the default connection.
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Selects records from the 'c_Insurance' table.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_Insurance)

        ' Filters by the criteria on the default connection.
        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' Builds the criteria from the integer key, for example 42 gives "InsuranceId = 42", and
    ''' returns the first matching object, or Nothing when there is none.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal insuranceid As Integer, ByVal connectionStringName As String) As c_Insurance
        Dim _c_InsuranceList As List(Of c_Insurance) = Retrieve(String.Format("InsuranceId = {0}", insuranceid), connectionStringName)
        If _c_InsuranceList.Count = 0 Then
            Return Nothing
        End If
        Return _c_InsuranceList(0)
    End Function
    ''' <summary>
    ''' Looks up by key on the default connection; the result is Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal insuranceid As Integer) As c_Insurance
        Dim _c_Insurance As c_Insurance = RetrieveByKey(insuranceid, String.Empty)
        Return _c_Insurance
    End Function

    ''' <summary>
    ''' Builds a collection of 'c_Insurance' objects
    ''' from an IDataReader.
    ''' </summary>
    ''' <param name="dataReader">The data reader.</param>
    ''' <returns>A List(Of c_Insurance).</returns>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of c_Insurance)

        ' Returns an empty list, not Nothing, when the reader has no rows.
        Dim c_insuranceList As New List(Of c_Insurance)
        Dim c_insurance As c_Insurance
        While dataReader.Read()
            ' A new object is made for each row, so no value from the previous row carries over.
            c_insurance = New c_Insurance()

            ' A NULL column leaves the matching property at whatever value a new c_Insurance gives
            ' it, rather than assigning a value here.
            If (Not IsDBNull(dataReader.Item("InsuranceId"))) Then
                c_insurance.InsuranceId = CType(dataReader.Item("InsuranceId"), Integer)
            End If
            If (Not IsDBNull(dataReader.Item("AccountId"))) Then
                c_insurance.AccountId = CType(dataReader.Item("AccountId"), Integer)
            End If
            If (Not IsDBNull(dataReader.Item("InsuranceCompanyName"))) Then
                c_insurance.InsuranceCompanyName = CType(dataReader.Item("InsuranceCompanyName"), String)
            End If
            If (Not IsDBNull(dataReader.Item("AddressId"))) Then
                c_insurance.AddressId = CType(dataReader.Item("AddressId"), Integer)
            End If
            If (Not IsDBNull(dataReader.Item("PolicyNumber"))) Then
                c_insurance.PolicyNumber = CType(dataReader.Item("PolicyNumber"), String)
            End If
            If (Not IsDBNull(dataReader.Item("PolicyStartDate"))) Then
                ' Dates are copied exactly as read, so a stored date is not changed into the
                ' DateTime.MinValue marker that Insert and Update use.
                c_insurance.PolicyStartDate = CType(dataReader.Item("PolicyStartDate"), DateTime)
            End If
            If (Not IsDBNull(dataReader.Item("PolicyEndDate"))) Then
                c_insurance.PolicyEndDate = CType(dataReader.Item("PolicyEndDate"), DateTime)
            End If
            If (Not IsDBNull(dataReader.Item("InsuranceAmount"))) Then
                c_insurance.InsuranceAmount = CType(dataReader.Item("InsuranceAmount"), Decimal)
            End If
            If (Not IsDBNull(dataReader.Item("PremiumAmount"))) Then
                c_insurance.PremiumAmount = CType(dataReader.Item("PremiumAmount"), Decimal)
            End If
            If (Not IsDBNull(dataReader.Item("CreatedBy"))) Then
                c_insurance.CreatedBy = CType(dataReader.Item("CreatedBy"), Integer)
            End If
            If (Not IsDBNull(dataReader.Item("CreatedOn"))) Then
                c_insurance.CreatedOn = CType(dataReader.Item("CreatedOn"), DateTime)
            End If
            If (Not IsDBNull(dataReader.Item("LastModifiedBy"))) Then
                c_insurance.LastModifiedBy = CType(dataReader.Item("LastModifiedBy"), Integer)
            End If
            If (Not IsDBNull(dataReader.Item("LastModifiedOn"))) Then
                c_insurance.LastModifiedOn = CType(dataReader.Item("LastModifiedOn"), DateTime)
            End If
            If (Not IsDBNull(dataReader.Item("Address"))) Then
                c_insurance.Address = CType(dataReader.Item("Address"), String)
            End If
            If (Not IsDBNull(dataReader.Item("Remarks"))) Then
                c_insurance.Remarks = CType(dataReader.Item("Remarks"), String)
            End If
            If (Not IsDBNull(dataReader.Item("SurrenderValue"))) Then
                c_insurance.SurrenderValue = CType(dataReader.Item("SurrenderValue"), Decimal)
            End If
            If (Not IsDBNull(dataReader.Item("SurrenderDate"))) Then
                c_insurance.SurrenderDate = CType(dataReader.Item("SurrenderDate"), DateTime)
            End If
            ' Rows are added in the order the reader returns them; without an ORDER BY that order
            ' is whatever the database chooses.
            c_insuranceList.Add(c_insurance)
        End While
        Return c_insuranceList
    End Function



    ''' <summary>
    ''' Convert DataTable To List Of Object
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <returns></returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_Insurance)
        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim c_insuranceList As New List(Of c_Insurance)
        Dim c_insurance As New c_Insurance()
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim properties() As PropertyInfo = c_insurance.[GetType]().GetProperties()

        For Each dr As DataRow In dt.Rows
            c_insurance = New c_Insurance()

            For Each pi As PropertyInfo In properties
                ' Every public property of c_Insurance must have a column of the same name in the
                ' table; dr(pi.Name) fails for a property with no such column.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(c_insurance, Nothing, Nothing)
                Else
                    ' The cell value is assigned directly, so the column's type must be assignable
                    ' to the property's type, for example an Int32 column to an Integer? property.
                    pi.SetValue(c_insurance, dr(pi.Name), Nothing)
                End If

            Next
            c_insuranceList.Add(c_insurance)
        Next

        c_insurance = Nothing
        properties = Nothing

        Return c_insuranceList
    End Function

    ''' <summary>
    ''' Convert List Of Object To DataTable
    ''' </summary>
    ''' <param name="c_insuranceList"></param>
    ''' <returns></returns>
    Public Shared Function ToDataTable(ByVal c_insuranceList As List(Of c_Insurance)) As DataTable
        ' An empty list returns Nothing rather than an empty table; a Nothing list would fail on
        ' Count.
        If c_insuranceList.Count = 0 Then
            Return Nothing
        End If
        Dim dr As DataRow
        ' Columns come from the runtime type of the first item, so all items are expected to share
        ' that type.
        Dim properties() As PropertyInfo = c_insuranceList(0).[GetType]().GetProperties()
        'create the dataTable  
        Dim dt As New DataTable()
        '//build up the columns 
        For i As Integer = 0 To properties.Length - 1
            Dim propertyInfo As PropertyInfo = properties(i)
            ' DataColumn cannot hold a Nullable type, so a generic property type is unwrapped to
            ' its type argument; for example "System.Nullable`1[System.Int32]" is cut from "[" to
            ' give "[System.Int32]", the brackets are removed to give "System.Int32", and that
            ' name is resolved without throwing and ignoring case.
            If (propertyInfo.PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(propertyInfo.Name, System.Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types, such as String, are used as the column type
                ' unchanged.
                dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
        Next
        '//populate the table 
        For i As Integer = 0 To c_insuranceList.Count - 1
            Dim c_insurance As c_Insurance = DirectCast(c_insuranceList(i), c_Insurance)
            dr = dt.NewRow()
            For Each pi As PropertyInfo In properties
                ' A Nothing property value becomes DBNull.Value, which is how a DataRow stores a
                ' missing value.
                If pi.GetValue(c_insurance, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(c_insurance, Nothing)
                End If
            Next

            ' Rows keep the order of the list, so row i of the table matches item i of the list.
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        properties = Nothing
        Return dt
    End Function

End Class
End Namespace
