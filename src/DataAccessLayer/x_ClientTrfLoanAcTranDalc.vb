Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

    ''' <summary>
    ''' Maps rows of the x_ClientTrfLoanAcTran table to and from x_ClientTrfLoanAcTran objects
    ''' through shared methods only, so it holds no state between calls. Each group of overloads
    ''' forwards to one full method, which picks the database from a connection string name and
    ''' builds parameterised SQL text. When no transaction is given, that method runs the command on
    ''' its own connection.
    ''' </summary>
    Public Class x_ClientTrfLoanAcTranDalc
    
    #Region " Insert Methods "
            
        ''' <summary>
        ''' Forwards with no transaction, the default connection string and Nothing for the ByRef
        ''' key, so the generated ClientTrfLoanAcTranId is discarded and the caller has no way to
        ''' read it.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran)
            Insert(x_clienttrfloanactran, Nothing, String.Empty, Nothing)
        End Sub
    
        ''' <summary>
        ''' Like the basic overload but on a named connection string. The generated key is discarded
        ''' here as well, because Nothing is passed in place of the ByRef id.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal connectionStringName As String)
            Insert(x_clienttrfloanactran, Nothing, connectionStringName, Nothing)
        End Sub
    
        ''' <summary>
        ''' Use this overload when the caller needs the new row's key. Because the id is passed
        ''' ByRef, the value read back from scope_identity is written into the caller's variable
        ''' after the insert.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByRef ClientTrfLoanAcTranId As Integer)
            Insert(x_clienttrfloanactran, Nothing, String.Empty, ClientTrfLoanAcTranId)
        End Sub
    
        ''' <summary>
        ''' Uses the named connection string and hands the generated key back through the ByRef
        ''' argument. An empty name still falls back to the configured default inside the full
        ''' method.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal connectionStringName As String, ByRef ClientTrfLoanAcTranId As Integer)         
            Insert(x_clienttrfloanactran, Nothing, connectionStringName, ClientTrfLoanAcTranId)
        End Sub
    
        ''' <summary>
        ''' Runs inside the caller's transaction and returns the new key. The caller keeps ownership
        ''' of the transaction and must commit or roll it back; the connection is not closed here.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal transaction As DbTransaction, ByRef ClientTrfLoanAcTranId As Integer)
            Insert(x_clienttrfloanactran, transaction, String.Empty, ClientTrfLoanAcTranId)
        End Sub
    
        ''' <summary>
        ''' Transactional insert on a named connection string whose generated key is discarded,
        ''' because Nothing is passed for the ByRef id.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(x_clienttrfloanactran, transaction, connectionStringName, Nothing)
        End Sub
    
        ''' <summary>
        ''' Transactional insert on the default connection string. The caller does not get the
        ''' generated key back.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal transaction As DbTransaction)
            Insert(x_clienttrfloanactran, transaction, String.Empty, Nothing)
        End Sub
    
        ''' <summary>
        ''' Inserts one row holding all fifteen data columns and reads back the identity value in
        ''' the same round trip. The key column itself is not in the column list, so the database
        ''' assigns it. The parameters are added in the same order as the columns and values listed
        ''' in the SQL text.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, _
                                     ByVal transaction As DbTransaction, _
                                     ByVal connectionStringName As String, _
                                     ByRef ClientTrfLoanAcTranId As Integer)
                                     
            Dim db As Database
            ' A Nothing or empty name selects ConfigManager.ConnectionStringName. Any other name
            ' must exist in configuration, or DatabaseFactory.CreateDatabase fails before any SQL
            ' is built.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
        
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            ' The column list and the values list below are paired by position. Adding, removing
            ' or reordering a column means changing both lists and the matching AddInParameter
            ' call, or values land in the wrong columns.
            sqlCommand.Append(("insert into x_ClientTrfLoanAcTran("))
            sqlCommand.Append(("[AgentId], [LoanAccountId], [AgentClientId], [IsTrfFullBal], [LeaveMinBal], [FixedAmount], [TransferAmount], [EnteredBy], [PassedBy], [PassedOn], [Source], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]"))
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix (an @ on SQL Server). The
            ' same call is used again when the parameters are added, so the names in the text and
            ' on the command always match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AgentId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LoanAccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AgentClientId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsTrfFullBal"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LeaveMinBal"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FixedAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TransferAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Source"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            
            
        
            ' The second statement returns the identity value just generated in this scope.
            ' Because the insert returns no rows, ExecuteScalar reads this value as the first
            ' column of the first result.
            sqlCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        
            ' One object variable is reused for every column. Each If block below overwrites it,
            ' so no value carries over from one column to the next.
            Dim o As Object = Nothing
            
            ' A nullable property with no value is sent as DBNull, so the column is stored as
            ' NULL. Insert treats only HasValue as the test for integer and decimal columns, and
            ' stores Integer.MinValue or Decimal.MinValue as ordinary numbers.
            If (x_clienttrfloanactran.AgentId.HasValue) Then
                o = x_clienttrfloanactran.AgentId
            Else
                o = DBNull.Value
            End If
            
            ' The DbType given here has to fit the column. For example, AgentId 42 goes in as
            ' Int32 42, and an unset AgentId goes in as NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("AgentId"), DbType.Int32, o)
            
            
            If (x_clienttrfloanactran.LoanAccountId.HasValue) Then
                o = x_clienttrfloanactran.LoanAccountId
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, o)
            
            
            If (x_clienttrfloanactran.AgentClientId.HasValue) Then
                o = x_clienttrfloanactran.AgentClientId
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, o)
            
            
            If (x_clienttrfloanactran.IsTrfFullBal.HasValue) Then
                o = x_clienttrfloanactran.IsTrfFullBal
            Else
                o = DBNull.Value
            End If
            
            ' IsTrfFullBal is a tri-state: True or False is stored as given, and an unset value is
            ' stored as NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("IsTrfFullBal"), DbType.Boolean, o)
            
            
            If (x_clienttrfloanactran.LeaveMinBal.HasValue) Then
                o = x_clienttrfloanactran.LeaveMinBal
            Else
                o = DBNull.Value
            End If
            
            ' The three amount columns are sent as DbType.Decimal, so their precision is kept up
            ' to the column's declared scale.
            db.AddInParameter(dbCommand, db.BuildParameterName("LeaveMinBal"), DbType.Decimal, o)
            
            
            If (x_clienttrfloanactran.FixedAmount.HasValue) Then
                o = x_clienttrfloanactran.FixedAmount
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("FixedAmount"), DbType.Decimal, o)
            
            
            If (x_clienttrfloanactran.TransferAmount.HasValue) Then
                o = x_clienttrfloanactran.TransferAmount
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("TransferAmount"), DbType.Decimal, o)
            
            
            If (x_clienttrfloanactran.EnteredBy.HasValue) Then
                o = x_clienttrfloanactran.EnteredBy
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, o)
            
            
            If (x_clienttrfloanactran.PassedBy.HasValue) Then
                o = x_clienttrfloanactran.PassedBy
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, o)
            
            
            ' Date columns treat DateTime.MinValue as unset as well. A PassedOn holding either no
            ' value or MinValue is stored as NULL, which keeps that value from reaching a SQL
            ' datetime column that cannot hold year 1.
            If (x_clienttrfloanactran.PassedOn.HasValue AndAlso x_clienttrfloanactran.PassedOn.Value <> DateTime.MinValue) Then
                o = x_clienttrfloanactran.PassedOn
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedOn"), DbType.DateTime, o)
            
            
            If (x_clienttrfloanactran.Source.HasValue) Then
                o = x_clienttrfloanactran.Source
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.Int32, o)
            
            
            If (x_clienttrfloanactran.CreatedBy.HasValue) Then
                o = x_clienttrfloanactran.CreatedBy
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o)
            
            
            ' CreatedOn follows the same rule as PassedOn: a missing value or DateTime.MinValue
            ' becomes NULL.
            If (x_clienttrfloanactran.CreatedOn.HasValue AndAlso x_clienttrfloanactran.CreatedOn.Value <> DateTime.MinValue) Then
                o = x_clienttrfloanactran.CreatedOn
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)
            
            
            If (x_clienttrfloanactran.LastModifiedBy.HasValue) Then
                o = x_clienttrfloanactran.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)
            
            
            ' LastModifiedOn uses the same MinValue-to-NULL rule as the other two date columns.
            If (x_clienttrfloanactran.LastModifiedOn.HasValue AndAlso x_clienttrfloanactran.LastModifiedOn.Value <> DateTime.MinValue) Then
                o = x_clienttrfloanactran.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)
            
    
        
            ' The ByRef key is set only after the command succeeds. If the insert throws, the
            ' caller's variable keeps the value it had before the call.
            Try
                If (transaction Is Nothing) Then
                    ' scope_identity returns a numeric value, and CType narrows it to Integer. A
                    ' key above Integer.MaxValue would make this conversion throw.
                    ClientTrfLoanAcTranId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    ClientTrfLoanAcTranId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If
            Catch ex As Exception
                ' General exception
                
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed. With a
                ' transaction, the connection belongs to the transaction and must stay open until
                ' the caller commits or rolls back.
                If (transaction Is Nothing) Then
                    If ((Not (dbCommand.Connection) Is Nothing) _
                                AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            
            End Try    
        
        End Sub
    
    #End Region
    #Region " Update Methods "
    
        ''' <summary>
        ''' The Update overloads all forward to the full method. Passing Nothing as the criteria
        ''' means the row is found by the object's ClientTrfLoanAcTranId.
        ''' </summary>
        Public Shared Function Update(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran) As Integer
            Return Update(x_clienttrfloanactran, Nothing, Nothing, String.Empty)
        End Function
    
        Public Shared Function Update(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal transaction As DbTransaction) As Integer
            Return Update(x_clienttrfloanactran, Nothing, transaction, String.Empty)
        End Function
        
        Public Shared Function Update(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_clienttrfloanactran, Nothing, transaction, connectionStringName)
        End Function
        
        ''' <summary>
        ''' With criteria, the same SET values are applied to every row matching the given
        ''' where-clause text, and the object's own key is ignored.
        ''' </summary>
        Public Shared Function Update(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal criteria As String) As Integer
            Return Update(x_clienttrfloanactran, criteria, Nothing, String.Empty)
        End Function
    
        Public Shared Function Update(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_clienttrfloanactran, criteria, Nothing, connectionStringName)
        End Function
        
        Public Shared Function Update(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_clienttrfloanactran, criteria, transaction, String.Empty)
        End Function
        
        Public Shared Function Update(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
        
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            
            
            ' A property with no value is left out of the SET list, so its column keeps its
            ' current value. This differs from Insert, where an unset property is written as NULL.
            If (x_clienttrfloanactran.AgentId.HasValue) Then
                ' The builder is still empty at this point, so a comma goes in before every
                ' assignment except the first, which gives a valid comma-separated SET list in
                ' whatever order the set properties fall.
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("AgentId = {0}", db.BuildParameterName("AgentId"))
            End If
            
            If (x_clienttrfloanactran.LoanAccountId.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("LoanAccountId = {0}", db.BuildParameterName("LoanAccountId"))
            End If
            
            If (x_clienttrfloanactran.AgentClientId.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("AgentClientId = {0}", db.BuildParameterName("AgentClientId"))
            End If
            
            If (x_clienttrfloanactran.IsTrfFullBal.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("IsTrfFullBal = {0}", db.BuildParameterName("IsTrfFullBal"))
            End If
            
            If (x_clienttrfloanactran.LeaveMinBal.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("LeaveMinBal = {0}", db.BuildParameterName("LeaveMinBal"))
            End If
            
            If (x_clienttrfloanactran.FixedAmount.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("FixedAmount = {0}", db.BuildParameterName("FixedAmount"))
            End If
            
            If (x_clienttrfloanactran.TransferAmount.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("TransferAmount = {0}", db.BuildParameterName("TransferAmount"))
            End If
            
            If (x_clienttrfloanactran.EnteredBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            
            If (x_clienttrfloanactran.PassedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If
            
            ' Here only HasValue is tested. A date equal to DateTime.MinValue is still added to
            ' the SET list and is later sent as NULL, which is how a caller clears a stored date.
            If (x_clienttrfloanactran.PassedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("PassedOn = {0}", db.BuildParameterName("PassedOn"))
            End If
            
            If (x_clienttrfloanactran.Source.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("Source = {0}", db.BuildParameterName("Source"))
            End If
            
            If (x_clienttrfloanactran.CreatedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            
            If (x_clienttrfloanactran.CreatedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            
            If (x_clienttrfloanactran.LastModifiedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            
            If (x_clienttrfloanactran.LastModifiedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            
          
            ' This check must run before the where clause is appended. If no property has a value,
            ' there is nothing to set, so the method returns 0 without opening a connection.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is matched by the object's key. The parameter name built
            ' here has to match the one added after the column parameters.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  ClientTrfLoanAcTranId = {0}", db.BuildParameterName("ClientTrfLoanAcTranId"))
            Else
                ' The criteria string is placed into the SQL text as given, so it must be a valid
                ' SQL condition on this table's columns; its values are not passed as parameters.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            
            
            ' The UPDATE prefix is added only now, after the SET list and where clause are
            ' complete. This keeps the empty-builder test above working as the signal for the
            ' first assignment.
            sqlCommand.Insert(0, "update x_ClientTrfLoanAcTran set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        
            
            ' Parameters are added only for properties that produced a SET assignment, so the
            ' parameters on the command and the placeholders in the text are the same set.
            If (x_clienttrfloanactran.AgentId.HasValue) Then
                ' Integer.MinValue serves as a request to clear the column. A property set to
                ' Integer.MinValue writes NULL, while a property with no value leaves the column
                ' unchanged.
                If (x_clienttrfloanactran.AgentId.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AgentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AgentId"), DbType.Int32, x_clienttrfloanactran.AgentId)
                End If
            End If
            
            If (x_clienttrfloanactran.LoanAccountId.HasValue) Then
                If (x_clienttrfloanactran.LoanAccountId.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, x_clienttrfloanactran.LoanAccountId)
                End If
            End If
            
            If (x_clienttrfloanactran.AgentClientId.HasValue) Then
                If (x_clienttrfloanactran.AgentClientId.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, x_clienttrfloanactran.AgentClientId)
                End If
            End If
            
            ' IsTrfFullBal has no clearing value: when it has a value, True or False is always
            ' written. It can never be set back to NULL through this method.
            If (x_clienttrfloanactran.IsTrfFullBal.HasValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsTrfFullBal"), DbType.Boolean, x_clienttrfloanactran.IsTrfFullBal)
            End If
            
            If (x_clienttrfloanactran.LeaveMinBal.HasValue) Then
                ' Decimal.MinValue clears the decimal columns in the same way Integer.MinValue
                ' clears the integer columns.
                If (x_clienttrfloanactran.LeaveMinBal.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LeaveMinBal"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LeaveMinBal"), DbType.Decimal, x_clienttrfloanactran.LeaveMinBal)
                End If
            End If
            
            If (x_clienttrfloanactran.FixedAmount.HasValue) Then
                If (x_clienttrfloanactran.FixedAmount.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FixedAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FixedAmount"), DbType.Decimal, x_clienttrfloanactran.FixedAmount)
                End If
            End If
            
            If (x_clienttrfloanactran.TransferAmount.HasValue) Then
                If (x_clienttrfloanactran.TransferAmount.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransferAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransferAmount"), DbType.Decimal, x_clienttrfloanactran.TransferAmount)
                End If
            End If
            
            If (x_clienttrfloanactran.EnteredBy.HasValue) Then
                If (x_clienttrfloanactran.EnteredBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_clienttrfloanactran.EnteredBy)
                End If
            End If
            
            If (x_clienttrfloanactran.PassedBy.HasValue) Then
                If (x_clienttrfloanactran.PassedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_clienttrfloanactran.PassedBy)
                End If
            End If
            
            If (x_clienttrfloanactran.PassedOn.HasValue) Then
                ' DateTime.MinValue clears a date column. Any other date is written as given.
                If (x_clienttrfloanactran.PassedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedOn"), DbType.DateTime, x_clienttrfloanactran.PassedOn)
                End If
            End If
            
            If (x_clienttrfloanactran.Source.HasValue) Then
                If (x_clienttrfloanactran.Source.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.Int32, x_clienttrfloanactran.Source)
                End If
            End If
            
            If (x_clienttrfloanactran.CreatedBy.HasValue) Then
                If (x_clienttrfloanactran.CreatedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_clienttrfloanactran.CreatedBy)
                End If
            End If
            
            If (x_clienttrfloanactran.CreatedOn.HasValue) Then
                If (x_clienttrfloanactran.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_clienttrfloanactran.CreatedOn)
                End If
            End If
            
            If (x_clienttrfloanactran.LastModifiedBy.HasValue) Then
                If (x_clienttrfloanactran.LastModifiedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_clienttrfloanactran.LastModifiedBy)
                End If
            End If
            
            If (x_clienttrfloanactran.LastModifiedOn.HasValue) Then
                If (x_clienttrfloanactran.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_clienttrfloanactran.LastModifiedOn)
                End If
            End If
            
        
            ' The key parameter is added only when the where clause refers to it. When criteria
            ' are used, the text has no key placeholder, so no key parameter is added.
            If String.IsNullOrEmpty(criteria) Then
                ' If the criteria parameter is null or empty then we should use the key value from the object to update the record.
            
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientTrfLoanAcTranId"), DbType.Int32, x_clienttrfloanactran.ClientTrfLoanAcTranId)
            End If
            
            
            ' ExecuteNonQuery returns the affected row count. With the key form this is 1 when the
            ' row exists and 0 when it does not.
            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
            
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                'General Exception
            
                Throw ex
            Finally
                ' The connection is closed only for non-transactional calls, for the same reason
                ' as in Insert.
                If (transaction Is Nothing _
                            AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open))) Then
        
                    dbCommand.Connection.Close()
                End If
                
            End Try
        End Function
        
    #End Region
    
    #Region " Delete Methods "
    
        ''' <summary>
        ''' Deletes by the object's key. Only ClientTrfLoanAcTranId is read from the object.
        ''' </summary>
        Public Shared Function Delete(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran) As Integer
            Return Delete(x_clienttrfloanactran, Nothing, Nothing, String.Empty)
        End Function
        
        ''' <summary>
        ''' Deletes by the object's key inside the caller's transaction. The caller keeps ownership
        ''' of the transaction and its connection.
        ''' </summary>
        Public Shared Function Delete(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_clienttrfloanactran, Nothing, transaction, String.Empty)
        End Function
        
        ''' <summary>
        ''' Deletes by key inside the caller's transaction, against a named connection string.
        ''' </summary>
        Public Shared Function Delete(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_clienttrfloanactran, Nothing, transaction, connectionStringName)
        End Function
        
        ''' <summary>
        ''' Criteria overloads pass Nothing for the object, so they depend on the criteria being
        ''' non-empty. An empty string here takes the key branch, and that branch reads the key from
        ''' the object.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function
        
        ''' <summary>
        ''' Deletes every row matching the criteria, against a named connection string.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
        
        ''' <summary>
        ''' Deletes every row matching the criteria, inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function
        
    
        ''' <summary>
        ''' Deletes either the one row whose key matches the object or every row matching the
        ''' criteria, and returns the count of deleted rows. The object must be supplied whenever
        ''' criteria is Nothing or empty, because its key is then read as the delete parameter.
        ''' </summary>
        Public Shared Function Delete(ByVal x_clienttrfloanactran As x_ClientTrfLoanAcTran, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
        
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            ' The where clause is always appended below, so this method never issues an
            ' unconditional delete.
            sqlCommand.AppendFormat("delete from x_ClientTrfLoanAcTran")
        
            ' Criteria text goes into the statement as given, exactly as in Update. It must be a
            ' valid SQL condition on this table.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where ClientTrfLoanAcTranId =  {0}", db.BuildParameterName("ClientTrfLoanAcTranId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        
            ' The key parameter is added under the same condition that put its placeholder into
            ' the text, so the two stay in step.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientTrfLoanAcTranId"), DbType.Int32, x_clienttrfloanactran.ClientTrfLoanAcTranId)
            End If
        
            ' ExecuteNonQuery returns the number of deleted rows, so 0 means no row matched.
            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                ' General exception
                Throw ex
            Finally
                If (transaction Is Nothing _
                            AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open))) Then
                    
                    dbCommand.Connection.Close()
                    
                End If
            End Try
            
        End Function
        
    #End Region
    
    #Region " Select Methods "
    
        ''' <summary>
        ''' Reads every column of the matching rows into new objects. Nothing or empty criteria
        ''' reads the whole table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ClientTrfLoanAcTran)
        
            Dim strSQL As String
            ' Because of select *, BuildList relies on the table's column names rather than their
            ' positions. Each column it reads must exist, or the reader's indexer throws.
            strSQL = "select * from x_ClientTrfLoanAcTran"
            
            ' The criteria are joined after a literal " where " as given. For example, "AgentId =
            ' 5" gives select * from x_ClientTrfLoanAcTran where AgentId = 5.
            If (Not String.IsNullOrEmpty(criteria)) Then
                strSQL = String.Concat(strSQL, " where ", criteria)
            End If
            
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dataReader As IDataReader = Nothing
            Try
                ' No transaction overload exists for reads, so this query always runs on its own
                ' connection, outside any caller transaction.
                dataReader = db.ExecuteReader(CommandType.Text, strSQL)
                
                ' BuildList reads every row into the list before Return completes, so the Finally
                ' block can close the reader without losing data.
                Return BuildList(dataReader)
                
            Catch ex As Exception
                ' General exception
                Throw ex
            Finally
                ' The reader may still be Nothing if ExecuteReader threw, which is why both
                ' conditions are checked before Close.
                If ((Not (dataReader) Is Nothing) _
                            AndAlso (Not dataReader.IsClosed)) Then
                    
                    dataReader.Close()
                End If
            End Try
        
            
        End Function
    
        ''' <summary>
        ''' Returns all rows of the table on the default connection string.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_ClientTrfLoanAcTran)
            Return Retrieve(String.Empty, String.Empty)
        End Function
    
        ''' <summary>
        ''' Returns the rows matching the criteria on the default connection string.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ClientTrfLoanAcTran)
            Return Retrieve(criteria, String.Empty)
        End Function
    
        ''' <summary>
        ''' Looks up one row by key through the general Retrieve path. It returns Nothing when no
        ''' row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal clienttrfloanactranid As Integer, ByVal connectionStringName As String) As x_ClientTrfLoanAcTran
            Dim objects As List(Of X_ClientTrfLoanAcTran)
            ' The key is an Integer, so the formatted criteria contain only digits and an optional
            ' minus sign. For example, key 17 gives ClientTrfLoanAcTranId = 17.
            objects = Retrieve(String.Format("ClientTrfLoanAcTranId = {0}", clienttrfloanactranid), connectionStringName)
                
            ' An empty list means no match, and the caller receives Nothing rather than an empty
            ' object.
            If objects.Count = 0 Then
                Return Nothing
            End If
            
            ' The key is expected to be unique. If more rows matched, only the first returned by
            ' the reader would be used.
            Return objects(0)
            
        End Function
        
        ''' <summary>
        ''' Key lookup on the default connection string.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal clienttrfloanactranid As Integer) As x_ClientTrfLoanAcTran
            Return RetrieveByKey(clienttrfloanactranid, String.Empty)
        End Function
    
        ''' <summary>
        ''' Builds one new object for each row the reader yields, in reader order, and returns an
        ''' empty list when the reader has no rows. It does not close the reader; Retrieve does
        ''' that.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_ClientTrfLoanAcTran)
            Dim x_clienttrfloanactranList As New List(Of X_ClientTrfLoanAcTran)
            Dim x_clienttrfloanactran As x_ClientTrfLoanAcTran
            ' Read moves forward one row at a time. After this loop the reader is exhausted and
            ' cannot be read again.
            While dataReader.Read
                x_clienttrfloanactran = New x_ClientTrfLoanAcTran()
                
                ' Each column is copied only when it is not NULL. A NULL column leaves the
                ' property as the constructor set it, so the object matches the row's NULLs only
                ' if the constructor leaves these properties unset.
                If Not IsDBNull(dataReader("ClientTrfLoanAcTranId")) Then _
                    x_clienttrfloanactran.ClientTrfLoanAcTranId = CType(dataReader("ClientTrfLoanAcTranId"), Integer)
                    
                If Not IsDBNull(dataReader("AgentId")) Then _
                    x_clienttrfloanactran.AgentId = CType(dataReader("AgentId"), Integer)
                    
                If Not IsDBNull(dataReader("LoanAccountId")) Then _
                    x_clienttrfloanactran.LoanAccountId = CType(dataReader("LoanAccountId"), Integer)
                    
                If Not IsDBNull(dataReader("AgentClientId")) Then _
                    x_clienttrfloanactran.AgentClientId = CType(dataReader("AgentClientId"), Integer)
                    
                If Not IsDBNull(dataReader("IsTrfFullBal")) Then _
                    x_clienttrfloanactran.IsTrfFullBal = CType(dataReader("IsTrfFullBal"), Boolean)
                    
                If Not IsDBNull(dataReader("LeaveMinBal")) Then _
                    x_clienttrfloanactran.LeaveMinBal = CType(dataReader("LeaveMinBal"), Decimal)
                    
                If Not IsDBNull(dataReader("FixedAmount")) Then _
                    x_clienttrfloanactran.FixedAmount = CType(dataReader("FixedAmount"), Decimal)
                    
                If Not IsDBNull(dataReader("TransferAmount")) Then _
                    x_clienttrfloanactran.TransferAmount = CType(dataReader("TransferAmount"), Decimal)
                    
                If Not IsDBNull(dataReader("EnteredBy")) Then _
                    x_clienttrfloanactran.EnteredBy = CType(dataReader("EnteredBy"), Integer)
                    
                If Not IsDBNull(dataReader("PassedBy")) Then _
                    x_clienttrfloanactran.PassedBy = CType(dataReader("PassedBy"), Integer)
                    
                If Not IsDBNull(dataReader("PassedOn")) Then _
                    x_clienttrfloanactran.PassedOn = CType(dataReader("PassedOn"), DateTime)
                    
                If Not IsDBNull(dataReader("Source")) Then _
                    x_clienttrfloanactran.Source = CType(dataReader("Source"), Integer)
                    
                If Not IsDBNull(dataReader("CreatedBy")) Then _
                    x_clienttrfloanactran.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                    
                If Not IsDBNull(dataReader("CreatedOn")) Then _
                    x_clienttrfloanactran.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                    
                If Not IsDBNull(dataReader("LastModifiedBy")) Then _
                    x_clienttrfloanactran.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                    
                If Not IsDBNull(dataReader("LastModifiedOn")) Then _
                    x_clienttrfloanactran.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                    
                
                ' A new object is created on each pass, so every list entry is a separate instance
                ' and none is shared between rows.
                x_clienttrfloanactranList.Add(x_clienttrfloanactran)
            End While
            
            Return x_clienttrfloanactranList
            
        End Function
    
        ''' <summary>
        ''' Converts a DataTable into objects by matching each public property of the type to a
        ''' column with the same name, using reflection. An empty table returns Nothing, not an
        ''' empty list, so callers must check for Nothing.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ClientTrfLoanAcTran)
            ' An empty table yields Nothing, so callers cannot iterate the result without first
            ' checking it.
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If
            
            Dim x_clienttrfloanactranList As New List(Of X_ClientTrfLoanAcTran)
            Dim x_clienttrfloanactran As New x_ClientTrfLoanAcTran()
            Dim dr As DataRow
            Dim index As Integer
            ' The property list is read once from a sample instance and reused for every row. The
            ' sample itself is replaced inside the loop and never added to the list.
            Dim properties As PropertyInfo() = x_clienttrfloanactran.[GetType]().GetProperties()
            
            For index = 0 To dt.Rows.Count - 1 Step 1
                dr = dt.Rows(index)
                x_clienttrfloanactran = New x_ClientTrfLoanAcTran()
                
                ' Every public property, including ClientTrfLoanAcTranId, must have a same-named
                ' column in the table, or the DataRow indexer throws. Extra columns in the table
                ' are ignored.
                For Each [property] As PropertyInfo In properties
                    ' A DBNull cell sets the property to Nothing. For a nullable property this
                    ' gives no value, and for a non-nullable value type it gives that type's
                    ' default.
                    If (dr([property].Name) Is DBNull.Value) Then
                        [property].SetValue(x_clienttrfloanactran, Nothing, Nothing)
                    Else
                        ' The cell value is assigned without conversion, so each column's type
                        ' must be assignable to its property's type. For example, an Int64 column
                        ' cannot fill an Integer property.
                        [property].SetValue(x_clienttrfloanactran, dr([property].Name), Nothing)
                    End If
                Next
                
                x_clienttrfloanactranList.Add(x_clienttrfloanactran)
            Next
            
            x_clienttrfloanactran = Nothing
            properties = Nothing
            
            Return x_clienttrfloanactranList
        End Function
        
        ''' <summary>
        ''' Builds a DataTable with one column for each public property and one row for each object,
        ''' the reverse of ToListOfObjects. An empty list returns Nothing, and a list of Nothing
        ''' would throw on Count.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_clienttrfloanactranList As List(Of x_ClientTrfLoanAcTran)) As DataTable
            ' An empty list yields Nothing rather than an empty table with columns.
            If (x_clienttrfloanactranList.Count = 0) Then
                Return Nothing
            End If
            
            Dim dataRow As DataRow
            ' The column set is taken from the first element's runtime type, and every later
            ' element is read with these same PropertyInfo objects.
            Dim properties As PropertyInfo() = x_clienttrfloanactranList(0).[GetType]().GetProperties()
            Dim dataTable As New DataTable()
            
            For index As Integer = 0 To properties.Length - 1
                Dim [property] As PropertyInfo = properties(index)
                
                ' DataColumn cannot take a Nullable type, so the inner type is pulled out of the
                ' type's name. For Nullable(Of Integer) the name is
                ' System.Nullable`1[System.Int32]; the text from the first bracket is
                ' [System.Int32], and removing the brackets leaves System.Int32. GetType then runs
                ' case-insensitively and returns Nothing instead of throwing when no type matches.
                If [property].PropertyType.IsGenericType Then
                    dataTable.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                
                Else
                    ' Non-generic properties keep their own type as the column type.
                    dataTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                
            Next
            
            For index As Integer = 0 To x_clienttrfloanactranList.Count - 1
                Dim x_clienttrfloanactran As x_ClientTrfLoanAcTran = x_clienttrfloanactranList(index)
                dataRow = dataTable.NewRow()
                
                For propertyCount As Integer = 0 To properties.Length - 1
                    Dim [property] As PropertyInfo = properties(propertyCount)
                    
                    ' A property that returns Nothing, such as an unset nullable, is stored as
                    ' DBNull, because a DataRow cannot hold Nothing for a typed column.
                    If ([property].GetValue(x_clienttrfloanactran, Nothing) Is Nothing) Then
                        dataRow([property].Name) = DBNull.Value
                    Else
                        dataRow([property].Name) = [property].GetValue(x_clienttrfloanactran, Nothing)
                    End If
                    
                Next
                
                ' Rows are added in list order, so row i of the table holds the object at index i.
                dataTable.Rows.Add(dataRow)
            Next
            
            dataRow = Nothing
            properties = Nothing
            
            Return dataTable
        End Function
        
    #End Region
    
    End Class
    
End Namespace
