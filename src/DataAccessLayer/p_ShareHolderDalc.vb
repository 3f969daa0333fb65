Imports System.Text
Imports Pelravia.Bank.Model
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

	''' <summary>
	''' Static data access for the p_ShareHolder table. Every public Insert, Update and Delete
	''' overload fills in defaults and calls the one full-parameter worker of its group. Retrieve
	''' builds entities from a data reader through BuildList, and the reflection helpers at the end
	''' convert between entity lists and DataTables.
	''' </summary>
	Public Class p_ShareHolderDalc

#Region "Insert"

        ''' <summary>
        ''' Inserts the <see cref="p_ShareHolder"/> into the database.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder)
            ' Passing Nothing for the transaction and an empty connection name makes the worker
            ' use the configured default connection. The literal 0 passed ByRef only fills a
            ' temporary, so the generated key is discarded.
            Insert(p_shareholder, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts the <see cref="p_ShareHolder"/> into the database.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal connectionStringName As String)
            Insert(p_shareholder, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' The caller's ShareHolderId variable receives the identity value that the worker reads
        ''' back after the insert.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByRef ShareHolderId As Integer)
            Insert(p_shareholder, Nothing, String.Empty, ShareHolderId)
        End Sub

        Public Shared Sub Insert(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal connectionStringName As String, ByRef ShareHolderId As Integer)
            Insert(p_shareholder, Nothing, connectionStringName, ShareHolderId)
        End Sub
        ''' <summary>
        ''' The database object is still built from the default connection name, but the command
        ''' runs inside the caller's transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal transaction As DbTransaction, ByRef ShareHolderId As Integer)
            Insert(p_shareholder, transaction, String.Empty, ShareHolderId)
        End Sub

        Public Shared Sub Insert(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(p_shareholder, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts the <see cref="p_ShareHolder"/> into the database.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal transaction As DbTransaction)
            Insert(p_shareholder, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts the <see cref="p_ShareHolder"/> into the database.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ShareHolderId As Integer)
            'Creates a intance of database
            Dim database As Database = Nothing

            'if connectionStringName is not provided, take default provided in configuration file
            If String.IsNullOrEmpty(connectionStringName) Then
                ' An empty or Nothing name falls back to the name held by ConfigManager, so every
                ' overload that passes String.Empty uses that connection.
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            'Create Instace of DB command object
            Dim cmd As DbCommand

            'Build CommandText String with all Parameters
            Dim SqlString As New StringBuilder
            ' ShareHolderId is left out of the column list because the database generates it. The
            ' trailing scope_identity query reads that generated value back.
            SqlString.Append("insert into p_ShareHolder(")
            ' The order of these columns must match the order of the placeholders appended below,
            ' or values land in the wrong columns.
            SqlString.Append("[ApplicantId], [Name], [ShareValue], [PercentShare], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            SqlString.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix (for example @ApplicantId on
            ' SQL Server), so the same names can be used again when the parameters are added.
            SqlString.AppendFormat("{0}", database.BuildParameterName("ApplicantId"))
            SqlString.AppendFormat(", {0}", database.BuildParameterName("Name"))
            SqlString.AppendFormat(", {0}", database.BuildParameterName("ShareValue"))
            SqlString.AppendFormat(", {0}", database.BuildParameterName("PercentShare"))
            SqlString.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
            SqlString.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
            SqlString.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
            SqlString.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
            SqlString.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
            ' Closing the values list and then appending a separate select sends both statements
            ' in one batch. The command's only result set is then the new identity.
            SqlString.Append(")")
            ' to retrieve identity
            SqlString.Append(" select scope_identity()")

            'Set the Command object with SQL String
            cmd = database.GetSqlStringCommand(SqlString.ToString())

            'Add Paramenters to Command object

            Dim val As Object
            ' A parameter whose value is Nothing is not sent as SQL NULL, so each unset nullable
            ' property is swapped for DBNull.Value. Unlike Update, Int32.MinValue is sent here as
            ' an ordinary number.
            If p_shareholder.ApplicantId Is Nothing Then
                val = DBNull.Value
            Else
                val = p_shareholder.ApplicantId
            End If
            database.AddInParameter(cmd, database.BuildParameterName("ApplicantId"), DbType.Int32, val)

            ' Strings follow the same rule: Nothing becomes NULL, while an empty string is stored
            ' as an empty string.
            If p_shareholder.Name Is Nothing Then
                val = DBNull.Value
            Else
                val = p_shareholder.Name
            End If
            database.AddInParameter(cmd, database.BuildParameterName("Name"), DbType.String, val)

            If p_shareholder.ShareValue Is Nothing Then
                val = DBNull.Value
            Else
                val = p_shareholder.ShareValue
            End If
            database.AddInParameter(cmd, database.BuildParameterName("ShareValue"), DbType.Int32, val)

            If p_shareholder.PercentShare Is Nothing Then
                val = DBNull.Value
            Else
                val = p_shareholder.PercentShare
            End If
            database.AddInParameter(cmd, database.BuildParameterName("PercentShare"), DbType.Int32, val)

            If p_shareholder.Remarks Is Nothing Then
                val = DBNull.Value
            Else
                val = p_shareholder.Remarks
            End If
            database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, val)

            If p_shareholder.CreatedBy Is Nothing Then
                val = DBNull.Value
            Else
                val = p_shareholder.CreatedBy
            End If
            database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, val)

            ' DateTime.MinValue is also treated as no date and stored as NULL. For example, a
            ' default DateTime of year 1 is sent as NULL rather than as that value.
            If p_shareholder.CreatedOn Is Nothing OrElse p_shareholder.CreatedOn.Value = DateTime.MinValue Then
                val = DBNull.Value
            Else
                val = p_shareholder.CreatedOn
            End If
            database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, val)

            If p_shareholder.LastModifiedBy Is Nothing Then
                val = DBNull.Value
            Else
                val = p_shareholder.LastModifiedBy
            End If
            database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, val)

            ' The same MinValue rule applies to the modification timestamp.
            If p_shareholder.LastModifiedOn Is Nothing OrElse p_shareholder.LastModifiedOn.Value = DateTime.MinValue Then
                val = DBNull.Value
            Else
                val = p_shareholder.LastModifiedOn
            End If
            database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)


            ' ExecuteScalar returns the first column of the first row, here the scope_identity
            ' value. It arrives as Object and is converted to Integer on assignment to the ByRef
            ' argument.
            Try
                ' Without a transaction, the Database object opens a connection for this one
                ' command. With a transaction, the command runs on the transaction's connection.
                If transaction Is Nothing Then
                    ShareHolderId = database.ExecuteScalar(cmd)
                Else
                    ShareHolderId = database.ExecuteScalar(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owns it. A caller's transaction
                ' keeps its connection open so that later commands and the commit can still use
                ' it.
                If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region "Update"

        ''' <summary>
        ''' With criteria Nothing, the worker matches the row by the entity's ShareHolderId. The
        ''' return value is the number of rows affected.
        ''' </summary>
        Public Shared Function Update(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder) As Integer
            Dim Count As Integer
            Count = Update(p_shareholder, Nothing, Nothing, String.Empty)
            Return Count
        End Function

        Public Shared Function Update(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal transaction As DbTransaction) As Integer
            Dim Count As Integer
            Count = Update(p_shareholder, Nothing, transaction, String.Empty)
            Return Count
        End Function

        Public Shared Function Update(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim Count As Integer
            Count = Update(p_shareholder, Nothing, transaction, connectionStringName)
            Return Count
        End Function

        ''' <summary>
        ''' The criteria text is placed after where exactly as given. The entity's ShareHolderId is
        ''' then ignored, and every matching row receives the same values.
        ''' </summary>
        Public Shared Function Update(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal criteria As String) As Integer
            Dim Count As Integer
            Count = Update(p_shareholder, criteria, Nothing, String.Empty)
            Return Count
        End Function

        Public Shared Function Update(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim Count As Integer
            Count = Update(p_shareholder, criteria, Nothing, connectionStringName)
            Return Count
        End Function

        Public Shared Function Update(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim Count As Integer
            Count = Update(p_shareholder, criteria, transaction, String.Empty)
            Return Count
        End Function


        Public Shared Function Update(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim Count As Integer

            'Creates a intance of database
            Dim database As Database = Nothing

            'if connectionStringName is not provided, take default provided in configuration file
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            'Create Instace of DB command object
            Dim cmd As DbCommand


            'Build CommandText String with all Parameters
            Dim setClause As New StringBuilder()
            If p_shareholder.ApplicantId IsNot Nothing Then
                ' A separator is added only when an earlier assignment already exists, so the list
                ' never starts with a comma.
                If Not String.IsNullOrEmpty(setClause.ToString()) Then
                    setClause.Append(", ")
                End If
                setClause.AppendFormat("ApplicantId = {0}", database.BuildParameterName("ApplicantId"))
            End If
            If p_shareholder.Name IsNot Nothing Then
                If Not String.IsNullOrEmpty(setClause.ToString()) Then
                    setClause.Append(", ")
                End If
                setClause.AppendFormat("Name = {0}", database.BuildParameterName("Name"))
            End If
            If p_shareholder.ShareValue IsNot Nothing Then
                If Not String.IsNullOrEmpty(setClause.ToString()) Then
                    setClause.Append(", ")
                End If
                setClause.AppendFormat("ShareValue = {0}", database.BuildParameterName("ShareValue"))
            End If
            If p_shareholder.PercentShare IsNot Nothing Then
                If Not String.IsNullOrEmpty(setClause.ToString()) Then
                    setClause.Append(", ")
                End If
                setClause.AppendFormat("PercentShare = {0}", database.BuildParameterName("PercentShare"))
            End If
            If p_shareholder.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(setClause.ToString()) Then
                    setClause.Append(", ")
                End If
                setClause.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
            End If
            If p_shareholder.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(setClause.ToString()) Then
                    setClause.Append(", ")
                End If
                setClause.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
            End If
            If p_shareholder.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(setClause.ToString()) Then
                    setClause.Append(", ")
                End If
                setClause.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
            End If
            If p_shareholder.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(setClause.ToString()) Then
                    setClause.Append(", ")
                End If
                setClause.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
            End If
            If p_shareholder.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(setClause.ToString()) Then
                    setClause.Append(", ")
                End If
                setClause.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
            End If

            ' If every property is Nothing there is nothing to set. The method returns 0 without
            ' opening a connection, and the criteria are never used.
            If setClause.Length = 0 Then
                Return 0
            End If

            ' Key mode binds ShareHolderId as a parameter. Caller criteria are pasted in as raw
            ' SQL text and must be a complete condition.
            If String.IsNullOrEmpty(criteria) Then
                setClause.AppendFormat("  where  ShareHolderId = {0}", database.BuildParameterName("ShareHolderId"))
            Else
                setClause.AppendFormat(" where {0}", criteria)
            End If

            ' The statement prefix is added only after the emptiness check, so that check looks at
            ' the assignment list alone.
            setClause.Insert(0, "update p_ShareHolder set ")

            'Set the Command object with SQL String
            cmd = database.GetSqlStringCommand(setClause.ToString())

            'Add Paramenters to Command object

            If p_shareholder.ApplicantId IsNot Nothing Then
                ' Because Nothing means leave the column unchanged, Int32.MinValue is the only way
                ' to set an integer column to NULL. For example, ShareValue = Int32.MinValue
                ' produces ShareValue = NULL.
                If p_shareholder.ApplicantId.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("ApplicantId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("ApplicantId"), DbType.Int32, p_shareholder.ApplicantId)
                End If
            End If

            ' String columns have no such marker value. Nothing leaves the column untouched, and
            ' any other value, including an empty string, is written as given.
            If p_shareholder.Name IsNot Nothing Then
                database.AddInParameter(cmd, database.BuildParameterName("Name"), DbType.String, p_shareholder.Name)
            End If

            ' The parameters added here match, one for one, the placeholders added to the SET list
            ' above, because both steps test the same Nothing conditions.
            If p_shareholder.ShareValue IsNot Nothing Then
                If p_shareholder.ShareValue.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("ShareValue"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("ShareValue"), DbType.Int32, p_shareholder.ShareValue)
                End If
            End If

            If p_shareholder.PercentShare IsNot Nothing Then
                If p_shareholder.PercentShare.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("PercentShare"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("PercentShare"), DbType.Int32, p_shareholder.PercentShare)
                End If
            End If

            If p_shareholder.Remarks IsNot Nothing Then
                database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, p_shareholder.Remarks)
            End If

            If p_shareholder.CreatedBy IsNot Nothing Then
                If p_shareholder.CreatedBy.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, p_shareholder.CreatedBy)
                End If
            End If

            ' DateTime.MinValue is the marker value for clearing a date column to NULL in an
            ' update.
            If p_shareholder.CreatedOn IsNot Nothing Then
                If p_shareholder.CreatedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_shareholder.CreatedOn)
                End If
            End If

            If p_shareholder.LastModifiedBy IsNot Nothing Then
                If p_shareholder.LastModifiedBy.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_shareholder.LastModifiedBy)
                End If
            End If

            If p_shareholder.LastModifiedOn IsNot Nothing Then
                If p_shareholder.LastModifiedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_shareholder.LastModifiedOn)
                End If
            End If

            ' The key parameter is added only in key mode, matching the where clause built
            ' earlier. Criteria mode has no placeholder for it.
            If String.IsNullOrEmpty(criteria) Then
                database.AddInParameter(cmd, database.BuildParameterName("ShareHolderId"), DbType.Int32, p_shareholder.ShareHolderId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the rows affected. This is 0 when no row matches the
                    ' key or the criteria.
                    Count = database.ExecuteNonQuery(cmd)
                Else
                    Count = database.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when no caller transaction owns it.
                If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try

            Return Count

        End Function

#End Region

#Region "Delete"

        ''' <summary>
        ''' Deletes the single row whose ShareHolderId equals the entity's key. The entity must not
        ''' be Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder) As Integer
            Dim Count As Integer
            Count = Delete(p_shareholder, Nothing, Nothing, String.Empty)
            Return Count
        End Function

        Public Shared Function Delete(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal transaction As DbTransaction) As Integer
            Dim Count As Integer
            Count = Delete(p_shareholder, Nothing, transaction, String.Empty)
            Return Count
        End Function

        Public Shared Function Delete(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim Count As Integer
            Count = Delete(p_shareholder, Nothing, transaction, connectionStringName)
            Return Count
        End Function

        ''' <summary>
        ''' Criteria-only overloads pass Nothing as the entity. The criteria therefore must be
        ''' non-empty, because an empty value sends the worker to read the key from that Nothing
        ''' entity.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim Count As Integer
            Count = Delete(Nothing, criteria, Nothing, String.Empty)
            Return Count
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim Count As Integer
            Count = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return Count
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim Count As Integer
            Count = Delete(Nothing, criteria, transaction, String.Empty)
            Return Count
        End Function


        ''' <summary>
        ''' The delete runs either by the entity's key or by raw criteria text. Criteria take
        ''' priority and are appended verbatim after where.
        ''' </summary>
        Public Shared Function Delete(ByVal p_shareholder As Pelravia.Bank.Model.p_ShareHolder, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim Count As Integer

            'Creates a intance of database
            Dim database As Database = Nothing

            'if connectionStringName is not provided, take default provided in configuration file
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            'Create Instace of DB command object
            Dim cmd As DbCommand

            'Build CommandText String with all Parameters
            Dim SqlString As New StringBuilder()

            SqlString.AppendFormat("delete from p_ShareHolder")

            If String.IsNullOrEmpty(criteria) Then
                ' The parameter name used here must be the same one passed to AddInParameter
                ' below.
                SqlString.AppendFormat(" where ShareHolderId =  {0}", database.BuildParameterName("ShareHolderId"))
            Else
                SqlString.AppendFormat(" where {0}", criteria)
            End If


            'Set the Command object with SQL String
            cmd = database.GetSqlStringCommand(SqlString.ToString())

            'Add Paramenters to Command object
            If String.IsNullOrEmpty(criteria) Then
                ' The entity is read only in key mode, which is why the criteria overloads can
                ' pass Nothing.
                database.AddInParameter(cmd, database.BuildParameterName("ShareHolderId"), DbType.Int32, p_shareholder.ShareHolderId)
            End If

            Try
                If transaction Is Nothing Then
                    Count = database.ExecuteNonQuery(cmd)
                Else
                    ' The returned count is the number of deleted rows: 0 if nothing matched, and
                    ' possibly many under broad criteria.
                    Count = database.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try

            Return Count

        End Function

#End Region

#Region "Retrieve"

        ''' <summary>
        ''' Builds "select * from p_ShareHolder" and appends the criteria as raw SQL after where.
        ''' Empty criteria return every row.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_ShareHolder)

            'Build the query
            Dim sqlQuery As String
            sqlQuery = "select * from p_ShareHolder"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " & criteria
            End If

            'Creates a intance of database
            Dim database As Database = Nothing

            'if connectionStringName is not provided, take default provided in configuration file
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try
                dataReader = database.ExecuteReader(CommandType.Text, sqlQuery)
                ' The Return value is fully computed before Finally runs, so BuildList has read
                ' every row before the reader is closed.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed only if ExecuteReader succeeded and the reader is still
                ' open, so a failed execution does not cause a second error here.
                If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try

        End Function

        Public Shared Function Retrieve() As List(Of p_ShareHolder)

            Dim p_shareholderList As List(Of p_ShareHolder)

            p_shareholderList = Retrieve(String.Empty, String.Empty)

            Return p_shareholderList

        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_ShareHolder)

            Dim p_shareholderList As List(Of p_ShareHolder)

            p_shareholderList = Retrieve(criteria, String.Empty)

            Return p_shareholderList

        End Function

        ''' <summary>
        ''' The integer key is formatted into the criteria text. For example, 42 becomes
        ''' "ShareHolderId = 42". The result is Nothing when no row matches, and only the first row
        ''' is returned when several do.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal shareholderid As Int32, ByVal connectionStringName As String) As p_ShareHolder

            Dim p_shareholderList As List(Of p_ShareHolder)

            p_shareholderList = Retrieve(String.Format("ShareHolderId = {0}", shareholderid), connectionStringName)

            If p_shareholderList.Count = 0 Then Return Nothing

            Return p_shareholderList(0)

        End Function

        Public Shared Function RetrieveByKey(ByVal shareholderid As Int32) As p_ShareHolder

            Dim p_shareholder As p_ShareHolder

            p_shareholder = RetrieveByKey(shareholderid, String.Empty)

            Return p_shareholder

        End Function

#Region "Builder"

        ''' <summary>
        ''' Reads each row by column name, so the query must return all ten columns. A column that
        ''' is absent raises an error, while a DBNull value leaves that property at its default.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_ShareHolder)

            Dim p_shareholderList As New List(Of p_ShareHolder)

            Dim p_shareholder As p_ShareHolder

            While dataReader.Read()

                p_shareholder = New p_ShareHolder()

                If (Not IsDBNull(dataReader("ShareHolderId"))) Then
                    ' CInt and CDate convert the boxed column values. These conversions expect the
                    ' columns to hold numeric and date types.
                    p_shareholder.ShareHolderId = CInt(dataReader("ShareHolderId"))
                End If

                If (Not IsDBNull(dataReader("ApplicantId"))) Then
                    p_shareholder.ApplicantId = CInt(dataReader("ApplicantId"))
                End If

                If (Not IsDBNull(dataReader("Name"))) Then
                    p_shareholder.Name = CStr(dataReader("Name"))
                End If

                If (Not IsDBNull(dataReader("ShareValue"))) Then
                    p_shareholder.ShareValue = CInt(dataReader("ShareValue"))
                End If

                If (Not IsDBNull(dataReader("PercentShare"))) Then
                    p_shareholder.PercentShare = CInt(dataReader("PercentShare"))
                End If

                If (Not IsDBNull(dataReader("Remarks"))) Then
                    p_shareholder.Remarks = CStr(dataReader("Remarks"))
                End If

                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    p_shareholder.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    p_shareholder.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                    p_shareholder.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    p_shareholder.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                ' A new entity is created for each row, so the entities in the list never share
                ' state.
                p_shareholderList.Add(p_shareholder)

            End While

            Return p_shareholderList

        End Function

#End Region

#End Region

#Region "ToList & ToTable"

        ''' <summary>
        ''' Maps each row onto a new entity by matching every public property name to a column of
        ''' the same name. An empty table returns Nothing rather than an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_ShareHolder)

            If dt.Rows.Count = 0 Then Return Nothing

            Dim p_shareholderList As New List(Of p_ShareHolder)
            ' This first instance is used only to obtain the property list, which is then reused
            ' for every row.
            Dim p_shareholder As New p_ShareHolder()
            Dim properties() As Reflection.PropertyInfo = p_shareholder.GetType().GetProperties()

            Dim dr As DataRow
            For i As Int32 = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                p_shareholder = New p_ShareHolder()
                For Each propertyInfo As Reflection.PropertyInfo In properties
                    ' A DBNull cell sets the property to Nothing. Any other cell value is assigned
                    ' as is, so each column's type must fit its property's type.
                    If dr(propertyInfo.Name) Is DBNull.Value Then
                        propertyInfo.SetValue(p_shareholder, Nothing, Nothing)
                    Else
                        propertyInfo.SetValue(p_shareholder, dr(propertyInfo.Name), Nothing)
                    End If
                Next
                p_shareholderList.Add(p_shareholder)
            Next

            p_shareholder = Nothing
            properties = Nothing

            Return p_shareholderList

        End Function

        ''' <summary>
        ''' Builds one column per public property of the first element's type and one row per
        ''' entity. An empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_shareholderList As List(Of p_ShareHolder)) As DataTable

            If p_shareholderList.Count = 0 Then Return Nothing

            Dim properties() As Reflection.PropertyInfo = p_shareholderList(0).GetType().GetProperties()
            Dim dt As New DataTable()

            For i As Int32 = 0 To properties.Length - 1
                Dim propertyInfo As Reflection.PropertyInfo = properties(i)

                ' DataColumn cannot use a Nullable type, so the type argument is extracted from
                ' the type name. For example, "System.Nullable`1[System.Int32]" is cut from the
                ' bracket to "[System.Int32]" and stripped to "System.Int32", which Type.GetType
                ' resolves without throwing and ignoring case.
                If propertyInfo.PropertyType.IsGenericType Then
                    dt.Columns.Add(New _
                        DataColumn(propertyInfo.Name, [Type].GetType(propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types, such as String, are used directly as the column
                    ' type.
                    dt.Columns.Add(New _
                        DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If
            Next

            Dim p_shareholder As p_ShareHolder
            Dim dr As DataRow

            For i As Int32 = 0 To p_shareholderList.Count - 1
                p_shareholder = p_shareholderList(i)
                dr = dt.NewRow()
                For Each propertyInfo As Reflection.PropertyInfo In properties
                    ' A property that is Nothing becomes DBNull in the row, which is the reverse
                    ' of the rule in ToListOfObjects.
                    If propertyInfo.GetValue(p_shareholder, Nothing) Is Nothing Then
                        dr(propertyInfo.Name) = DBNull.Value
                    Else
                        dr(propertyInfo.Name) = propertyInfo.GetValue(p_shareholder, Nothing)
                    End If
                Next
                ' NewRow only creates a row that fits the table's schema. The row belongs to the
                ' table only once it is added here.
                dt.Rows.Add(dr)
            Next

            dr = Nothing
            properties = Nothing

            Return dt

        End Function

#End Region

    End Class

End Namespace
