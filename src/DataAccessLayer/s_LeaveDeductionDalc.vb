#Region "Namespace(s)"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data access for the s_LeaveDeduction table. Each public overload passes its arguments
    ''' on to one main method per operation, which picks a Database from a connection string name,
    ''' builds SQL text and runs it either alone or inside the caller's DbTransaction.
    ''' </summary>
    Public Class s_LeaveDeductionDalc
#Region "Insert"
        ''' <summary>
        ''' All Insert overloads call the four-argument Insert. An overload without a ByRef
        ''' LeaveConfigurationId passes a local variable instead, so the generated key is thrown
        ''' away and the caller cannot read it.
        ''' </summary>
        Public Shared Sub Insert(ByVal s_leavededuction As s_LeaveDeduction)
            ' Assigning Nothing to an Int32 gives 0. The main Insert overwrites this value, so the
            ' starting value does not matter.
            Dim LeaveConfigurationId As Int32 = Nothing
            Insert(s_leavededuction, Nothing, String.Empty, LeaveConfigurationId)
        End Sub
        Public Shared Sub Insert(ByVal s_leavededuction As s_LeaveDeduction, ByVal connectionStringName As String)
            Dim LeaveConfigurationId As Int32 = Nothing
            Insert(s_leavededuction, Nothing, connectionStringName, LeaveConfigurationId)
        End Sub
        ''' <summary>
        ''' Use this overload, or one of the other ByRef overloads, when the caller needs the key
        ''' the database generated; it is written into the caller's variable.
        ''' </summary>
        Public Shared Sub Insert(ByVal s_leavededuction As s_LeaveDeduction, ByRef LeaveConfigurationId As Int32)
            Insert(s_leavededuction, Nothing, String.Empty, LeaveConfigurationId)
        End Sub
        Public Shared Sub Insert(ByVal s_leavededuction As s_LeaveDeduction, ByVal connectionStringName As String, ByRef LeaveConfigurationId As Int32)
            Insert(s_leavededuction, Nothing, connectionStringName, LeaveConfigurationId)
        End Sub
        ''' <summary>
        ''' A transaction with no connection string name makes the main Insert resolve the default
        ''' database, so the caller's transaction should belong to that same database.
        ''' </summary>
        Public Shared Sub Insert(ByVal s_leavededuction As s_LeaveDeduction, ByVal transaction As DbTransaction, ByRef LeaveConfigurationId As Int32)
            Insert(s_leavededuction, transaction, String.Empty, LeaveConfigurationId)
        End Sub
        Public Shared Sub Insert(ByVal s_leavededuction As s_LeaveDeduction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim LeaveConfigurationId As Int32 = Nothing
            Insert(s_leavededuction, transaction, connectionStringName, LeaveConfigurationId)
        End Sub
        Public Shared Sub Insert(ByVal s_leavededuction As s_LeaveDeduction, ByVal transaction As DbTransaction)
            Dim LeaveConfigurationId As Int32 = Nothing
            Insert(s_leavededuction, transaction, String.Empty, LeaveConfigurationId)
        End Sub
        ''' <summary>
        ''' Inserts the seven non-key columns and leaves LeaveConfigurationId out, so the database
        ''' must assign it. The trailing "select scope_identity()" makes ExecuteScalar return that
        ''' new key, which CInt converts and stores in the ByRef LeaveConfigurationId. Unlike
        ''' Update, every column is always written, and any property left as Nothing becomes NULL.
        ''' </summary>
        Public Shared Sub Insert(ByVal s_leavededuction As s_LeaveDeduction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LeaveConfigurationId As Int32)
            Dim db As Database
            ' A Nothing or empty connectionStringName falls back to
            ' ConfigManager.ConnectionStringName. Update, Delete and Retrieve follow the same
            ' rule.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()
            ' dbParamVal is reused for every parameter. Each If/Else below assigns it before
            ' AddInParameter, so no value from the previous column carries over.
            Dim dbParamVal As Object = Nothing
            sqlCommand.Append("insert into s_LeaveDeduction(")
            sqlCommand.Append("[LeaveTypeId], [AllowanceDeductionId], [DivisibleBy], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix. The same call is used when
            ' the parameters are added, so each placeholder name matches its parameter exactly.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("LeaveTypeId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AllowanceDeductionId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DivisibleBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")

            ' For Identity primary key 
            sqlCommand.Append(" select scope_identity()")
            ' Will return the Primary Key Value 

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' A Nothing property becomes DBNull, so the column is stored as NULL. Unlike Update,
            ' Int32.MinValue is not treated as a marker here and would be inserted as the number
            ' itself.
            If s_leavededuction.LeaveTypeId IsNot Nothing Then
                dbParamVal = s_leavededuction.LeaveTypeId
            Else
                dbParamVal = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LeaveTypeId"), DbType.Int32, dbParamVal)

            If s_leavededuction.AllowanceDeductionId IsNot Nothing Then
                dbParamVal = s_leavededuction.AllowanceDeductionId
            Else
                dbParamVal = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionId"), DbType.Int32, dbParamVal)

            If s_leavededuction.DivisibleBy IsNot Nothing Then
                dbParamVal = s_leavededuction.DivisibleBy
            Else
                dbParamVal = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DivisibleBy"), DbType.Int32, dbParamVal)

            If s_leavededuction.CreatedBy IsNot Nothing Then
                dbParamVal = s_leavededuction.CreatedBy
            Else
                dbParamVal = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbParamVal)

            ' Both Nothing and DateTime.MinValue are sent as NULL. This lets a date the caller
            ' never set, which still holds the default value, be stored as no date.
            If s_leavededuction.CreatedOn IsNot Nothing AndAlso s_leavededuction.CreatedOn.Value <> DateTime.MinValue Then
                dbParamVal = s_leavededuction.CreatedOn
            Else
                dbParamVal = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbParamVal)

            If s_leavededuction.LastModifyBy IsNot Nothing Then
                dbParamVal = s_leavededuction.LastModifyBy
            Else
                dbParamVal = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, dbParamVal)

            ' LastModifiedOn follows the same rule as CreatedOn: Nothing or DateTime.MinValue is
            ' written as NULL.
            If s_leavededuction.LastModifiedOn IsNot Nothing AndAlso s_leavededuction.LastModifiedOn.Value <> DateTime.MinValue Then
                dbParamVal = s_leavededuction.LastModifiedOn
            Else
                dbParamVal = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParamVal)

            ' Without a transaction, the Database object opens a connection for this one call.
            ' With a transaction, the command runs on the transaction's connection, so the insert
            ' is committed or rolled back together with the caller's other work.
            Try
                ' Execute our insert statement.
                If transaction Is Nothing Then
                    ' scope_identity returns a numeric value rather than an Int32, so CInt
                    ' converts it before it goes into the ByRef argument.
                    LeaveConfigurationId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    LeaveConfigurationId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception
                ' The exception is passed on to the caller after the Finally block has run.
                Throw ex
            Finally
                ' Close the connection (if opened).
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    ' The connection is closed only when no transaction was given. A transaction's
                    ' connection belongs to the caller and must stay open for later commands and
                    ' for the commit.
                    dbCommand.Connection.Close()
                End If

            End Try
        End Sub
#End Region

#Region "Update"
        ''' <summary>
        ''' Update overloads that do not take criteria pass Nothing, which makes the main Update
        ''' match the row by the entity's LeaveConfigurationId.
        ''' </summary>
        Public Shared Function Update(ByVal s_leavededuction As s_LeaveDeduction) As Integer
            Return Update(s_leavededuction, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal s_leavededuction As s_LeaveDeduction, ByVal transaction As DbTransaction) As Integer
            Return Update(s_leavededuction, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal s_leavededuction As s_LeaveDeduction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(s_leavededuction, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria overloads replace the key match with the caller's own where text. The entity
        ''' then only supplies the values for the SET list.
        ''' </summary>
        Public Shared Function Update(ByVal s_leavededuction As s_LeaveDeduction, ByVal criteria As String) As Integer
            Return Update(s_leavededuction, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal s_leavededuction As s_LeaveDeduction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(s_leavededuction, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal s_leavededuction As s_LeaveDeduction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(s_leavededuction, criteria, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal s_leavededuction As s_LeaveDeduction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()
            If s_leavededuction.LeaveTypeId IsNot Nothing Then
                ' A separator is added only when an assignment is already in the builder, so the
                ' list never starts with a comma. Each column below repeats this check because any
                ' of them may be the first one present.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LeaveTypeId = {0}", db.BuildParameterName("LeaveTypeId"))
            End If
            If s_leavededuction.AllowanceDeductionId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("AllowanceDeductionId = {0}", db.BuildParameterName("AllowanceDeductionId"))
            End If
            If s_leavededuction.DivisibleBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("DivisibleBy = {0}", db.BuildParameterName("DivisibleBy"))
            End If
            If s_leavededuction.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' The date columns join the SET list whenever they are not Nothing, even if they hold
            ' DateTime.MinValue; that value is turned into NULL further down.
            If s_leavededuction.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If s_leavededuction.LastModifyBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If
            If s_leavededuction.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' If every property is Nothing, there is nothing to set. The method returns 0 without
            ' opening a connection, the same value it returns when no row matches.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is matched by key. Otherwise the criteria text is appended
            ' exactly as given, with no parameters of its own, and the entity's
            ' LeaveConfigurationId is ignored.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  LeaveConfigurationId = {0}", db.BuildParameterName("LeaveConfigurationId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix is added only now because the emptiness check above
            ' relies on the builder holding nothing but assignments.
            sqlCommand.Insert(0, "update s_LeaveDeduction set ")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Parameters are added under the same Not-Nothing conditions that built the SET list,
            ' so each placeholder gets exactly one parameter. Int32.MinValue is the marker for
            ' NULL.
            If s_leavededuction.LeaveTypeId IsNot Nothing Then
                If (s_leavededuction.LeaveTypeId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LeaveTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LeaveTypeId"), DbType.Int32, s_leavededuction.LeaveTypeId)
                End If
            End If
            If s_leavededuction.AllowanceDeductionId IsNot Nothing Then
                If (s_leavededuction.AllowanceDeductionId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionId"), DbType.Int32, s_leavededuction.AllowanceDeductionId)
                End If
            End If
            If s_leavededuction.DivisibleBy IsNot Nothing Then
                If (s_leavededuction.DivisibleBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DivisibleBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DivisibleBy"), DbType.Int32, s_leavededuction.DivisibleBy)
                End If
            End If
            If s_leavededuction.CreatedBy IsNot Nothing Then
                If (s_leavededuction.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, s_leavededuction.CreatedBy)
                End If
            End If
            ' DateTime.MinValue is the NULL marker for the date columns, matching the rule Insert
            ' uses for the same columns.
            If s_leavededuction.CreatedOn IsNot Nothing Then
                If (s_leavededuction.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_leavededuction.CreatedOn)
                End If
            End If
            If s_leavededuction.LastModifyBy IsNot Nothing Then
                If (s_leavededuction.LastModifyBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_leavededuction.LastModifyBy)
                End If
            End If
            If s_leavededuction.LastModifiedOn IsNot Nothing Then
                If (s_leavededuction.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_leavededuction.LastModifiedOn)
                End If
            End If

            ' The key parameter is added only when the key-based where clause was built. With
            ' criteria, there is no @LeaveConfigurationId placeholder to bind.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LeaveConfigurationId"), DbType.Int32, s_leavededuction.LeaveConfigurationId)
            End If

            ' ExecuteNonQuery returns the number of rows the statement changed. A criteria clause
            ' can make this more than one.
            Dim returnValue As Integer
            Try
                If transaction Is Nothing Then
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Close the connection (if opened).
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    ' The connection is closed in the same way as in Insert: only when the method
                    ' opened it itself, that is, when no transaction was given.
                    dbCommand.Connection.Close()
                End If

            End Try

            Return returnValue
        End Function


#End Region

#Region "Delete"
        ''' <summary>
        ''' Entity-based Delete overloads remove the row whose key matches the entity's
        ''' LeaveConfigurationId. Only that one property is read.
        ''' </summary>
        Public Shared Function Delete(ByVal s_leavededuction As s_LeaveDeduction) As Integer
            Return Delete(s_leavededuction, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal s_leavededuction As s_LeaveDeduction, ByVal transaction As DbTransaction) As Integer
            Return Delete(s_leavededuction, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal s_leavededuction As s_LeaveDeduction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(s_leavededuction, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based Delete overloads pass Nothing for the entity, because the where clause
        ''' comes entirely from the criteria text.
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
        ''' Main Delete. With empty criteria, it deletes by the entity's key, so an entity must be
        ''' supplied in that case. With criteria, the text is used as the where clause exactly as
        ''' given. Example: Delete("DivisibleBy = 0") runs "delete from s_LeaveDeduction where
        ''' DivisibleBy = 0" and returns the count of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal s_leavededuction As s_LeaveDeduction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            sqlCommand.AppendFormat("delete from s_LeaveDeduction")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where LeaveConfigurationId =  {0}", db.BuildParameterName("LeaveConfigurationId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' The parameter is bound only for the key-based clause. That is the only case where
            ' the entity is read.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LeaveConfigurationId"), DbType.Int32, s_leavededuction.LeaveConfigurationId)
            End If
            Dim returnValue As Integer
            Try
                If transaction Is Nothing Then
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Close the connection (if opened).
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    ' The connection is closed only when no transaction was given. A caller's
                    ' transaction connection must stay open.
                    dbCommand.Connection.Close()
                End If

            End Try

            Return returnValue
        End Function

#End Region

#Region "Retrieve"

        ''' <summary>
        ''' Runs "select * from s_LeaveDeduction", adding the criteria text after " where " only
        ''' when criteria is not empty. The rows are turned into entities by BuildList. An empty
        ''' result gives an empty list, not Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of s_LeaveDeduction)
            Dim db As Database
            Dim sqlCommand As String = "select * from s_LeaveDeduction"
            Dim dataReader As DbDataReader = Nothing

            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand = sqlCommand & " where " & criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Try
                ' The reader is requested as a DbDataReader because BuildList takes that type.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                ' BuildList reads every row before Return completes. The Finally block therefore
                ' closes the reader only after the list is fully built, and it still closes it if
                ' BuildList throws.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If ((Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed)) Then
                    dataReader.Close()
                End If
            End Try
        End Function


        ''' <summary>
        ''' Returns every row of the table, using the default connection string.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of s_LeaveDeduction)
            Return Retrieve(String.Empty, String.Empty)
        End Function
        ''' <summary>
        ''' Uses the default connection string. The criteria text goes straight after " where ".
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of s_LeaveDeduction)
            Return Retrieve(criteria, String.Empty)
        End Function
#End Region

#Region "RetrieveByKey"

        ''' <summary>
        ''' Turns the key into criteria text. For example, 42 gives "LeaveConfigurationId = 42"; an
        ''' Int32 formats only as an optional minus sign and digits. Returns the first matching
        ''' entity, or Nothing when no row matches.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal leaveconfigurationid As Int32, ByVal connectionStringName As String) As s_LeaveDeduction
            Dim s_leavedeductionList As List(Of s_LeaveDeduction)
            s_leavedeductionList = Retrieve(String.Format("LeaveConfigurationId = {0}", leaveconfigurationid), connectionStringName)
            If s_leavedeductionList.Count = 0 Then
                Return Nothing
            End If
            Return s_leavedeductionList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal leaveconfigurationid As Int32) As s_LeaveDeduction
            Return RetrieveByKey(leaveconfigurationid, String.Empty)
        End Function
#End Region

#Region "BuildList"
        ''' <summary>
        ''' Creates one entity per row, reading each column by name, so column order in "select *"
        ''' does not matter. A column that is DBNull leaves its property as the new object set it.
        ''' CType expects the column types to be int for the Int32 properties and datetime for the
        ''' date properties.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of s_LeaveDeduction)
            Dim s_leavededuction As s_LeaveDeduction
            Dim s_leavedeductionList As New List(Of s_LeaveDeduction)

            While dataReader.Read()
                s_leavededuction = New s_LeaveDeduction()
                ' The key column is copied like the others, so entities read here carry the
                ' LeaveConfigurationId that Update and Delete need for their default where clause.
                If Not IsDBNull(dataReader("LeaveConfigurationId")) Then
                    s_leavededuction.LeaveConfigurationId = CType(dataReader("LeaveConfigurationId"), Int32)

                End If

                If Not IsDBNull(dataReader("LeaveTypeId")) Then
                    s_leavededuction.LeaveTypeId = CType(dataReader("LeaveTypeId"), Int32)

                End If

                If Not IsDBNull(dataReader("AllowanceDeductionId")) Then
                    s_leavededuction.AllowanceDeductionId = CType(dataReader("AllowanceDeductionId"), Int32)

                End If

                If Not IsDBNull(dataReader("DivisibleBy")) Then
                    s_leavededuction.DivisibleBy = CType(dataReader("DivisibleBy"), Int32)

                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    s_leavededuction.CreatedBy = CType(dataReader("CreatedBy"), Int32)

                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    s_leavededuction.CreatedOn = CType(dataReader("CreatedOn"), DateTime)

                End If

                If Not IsDBNull(dataReader("LastModifyBy")) Then
                    s_leavededuction.LastModifyBy = CType(dataReader("LastModifyBy"), Int32)

                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    s_leavededuction.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

                End If

                ' The entity is added only after all eight columns are copied, so each list item
                ' is a complete row.
                s_leavedeductionList.Add(s_leavededuction)
            End While

            Return s_leavedeductionList
        End Function
#End Region

#Region "ToListOfObjects"
        ''' <summary>
        ''' Converts a DataTable to entities by reflection. Every public property of
        ''' s_LeaveDeduction must have a column with the same name, or DataRow.Item throws. Values
        ''' are assigned without conversion, so each column's type must fit its property. An empty
        ''' table returns Nothing rather than an empty list, so callers must check for it.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of s_LeaveDeduction)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim s_leavededuction As s_LeaveDeduction
            Dim s_leavededuction_propInfoList As System.Reflection.PropertyInfo()
            Dim s_leavededuction_propInfo As System.Reflection.PropertyInfo
            Dim s_leavedeductionList As New List(Of s_LeaveDeduction)
            Dim i As Integer
            Dim dr As DataRow
            Dim j As Integer

            ' This first instance is only used to get the property list once. A new entity is
            ' created for each row below.
            s_leavededuction = New s_LeaveDeduction()
            s_leavededuction_propInfoList = s_leavededuction.GetType().GetProperties()
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)

                s_leavededuction = New s_LeaveDeduction()
                For j = 0 To s_leavededuction_propInfoList.Length - 1
                    s_leavededuction_propInfo = s_leavededuction_propInfoList(j)
                    ' A DBNull cell sets the property to Nothing, which is the same "no value"
                    ' convention that Insert and Update use.
                    If dr.Item(s_leavededuction_propInfo.Name) Is DBNull.Value Then
                        s_leavededuction_propInfo.SetValue(s_leavededuction, Nothing, Nothing)
                    Else
                        s_leavededuction_propInfo.SetValue(s_leavededuction, dr.Item(s_leavededuction_propInfo.Name), Nothing)
                    End If
                Next
                s_leavedeductionList.Add(s_leavededuction)
            Next
            s_leavededuction = Nothing
            s_leavededuction_propInfoList = Nothing
            Return s_leavedeductionList
        End Function
#End Region

#Region "ToDataTable"
        ''' <summary>
        ''' Builds a DataTable with one column per public property, using the properties of the
        ''' first list item's type, and one row per entity. An empty list returns Nothing rather
        ''' than an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal s_leavedeductionList As List(Of s_LeaveDeduction)) As DataTable
            If s_leavedeductionList.Count = 0 Then
                Return Nothing
            End If
            Dim s_leavededuction_propInfoList As System.Reflection.PropertyInfo()
            Dim s_leavededuction_propInfo As System.Reflection.PropertyInfo

            Dim myDataTable As DataTable
            Dim s_leavededuction As s_LeaveDeduction
            Dim myDataRow As DataRow
            Dim i As Integer
            Dim j As Integer

            s_leavededuction_propInfoList = s_leavedeductionList(0).GetType().GetProperties()

            myDataTable = New DataTable()
            i = 0
            While i < s_leavededuction_propInfoList.Length
                s_leavededuction_propInfo = s_leavededuction_propInfoList(i)
                ' A DataColumn cannot hold a Nullable type, so the type inside the brackets is
                ' taken from the type's name. Example: "System.Nullable`1[System.Int32]" is cut
                ' from "[" to give "[System.Int32]", and removing the brackets leaves
                ' "System.Int32". Type.GetType then resolves that name without throwing and
                ' ignoring case.
                If s_leavededuction_propInfo.PropertyType.IsGenericType Then
                    myDataTable.Columns.Add(New DataColumn(s_leavededuction_propInfo.Name, System.Type.GetType(s_leavededuction_propInfo.PropertyType.ToString.Substring(s_leavededuction_propInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types, such as String or a plain Int32, are used as the
                    ' column type directly.
                    myDataTable.Columns.Add(New DataColumn(s_leavededuction_propInfo.Name, s_leavededuction_propInfo.PropertyType))
                End If
                i += 1
            End While
            i = 0
            While i < s_leavedeductionList.Count
                s_leavededuction = s_leavedeductionList(i)
                myDataRow = myDataTable.NewRow()
                j = 0
                While j < s_leavededuction_propInfoList.Length
                    s_leavededuction_propInfo = s_leavededuction_propInfoList(j)
                    ' A property that is Nothing is stored as DBNull, the DataTable's marker for a
                    ' missing value. Otherwise the property value is copied into the cell with the
                    ' same name.
                    If s_leavededuction_propInfo.GetValue(s_leavededuction, Nothing) Is Nothing Then
                        myDataRow(s_leavededuction_propInfo.Name) = DBNull.Value
                    Else
                        myDataRow(s_leavededuction_propInfo.Name) = s_leavededuction_propInfo.GetValue(s_leavededuction, Nothing)
                    End If
                    j += 1
                End While
                ' Each row is added only after every property has been copied, so the table never
                ' holds a partly filled row.
                myDataTable.Rows.Add(myDataRow)
                i += 1
            End While
            myDataRow = Nothing
            s_leavededuction_propInfoList = Nothing
            Return myDataTable
        End Function
#End Region

    End Class
End Namespace
