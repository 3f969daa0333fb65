#Region "Namespace Reference"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Persists and reads p_LoanAnnex rows in a SQL Server table through Enterprise Library's
    ''' Database object, and converts lists of those objects to and from DataTables. Every Insert,
    ''' Update and Delete overload passes its defaults to one four-argument worker, which picks the
    ''' database from the given connection string name or, when that is empty, from
    ''' ConfigManager.ConnectionStringName and then builds parameterized SQL text. Update and Delete
    ''' filter on LoanAnnexId unless a criteria string is given, which then becomes the whole where
    ''' clause. Each worker runs inside the caller's DbTransaction when one is passed, and closes
    ''' the command's open connection afterwards only when none is. Retrieve and RetrieveByKey share
    ''' one Retrieve worker whose reader BuildList maps into objects, while ToListOfObjects and
    ''' ToDataTable use reflection over the model's public properties and touch no database.
    ''' </summary>
    Public Class p_LoanAnnexDalc

        ''' <summary>
        ''' Overloads that take no LoanAnnexId pass a local dummy by reference, so the new identity
        ''' is still fetched but thrown away. A null transaction means the command runs on its own,
        ''' and an empty name means the configured default connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_loanannex As p_LoanAnnex)
            Dim i As Integer = 0
            Insert(p_loanannex, Nothing, String.Empty, i)
        End Sub

        Public Shared Sub Insert(ByVal p_loanannex As p_LoanAnnex, ByVal connectionStringName As String)
            Dim i As Integer = 0
            Insert(p_loanannex, Nothing, connectionStringName, i)
        End Sub

        ''' <summary>
        ''' The ByRef LoanAnnexId receives the identity value generated for the new row, not
        ''' anything read from p_loanannex.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_loanannex As p_LoanAnnex, ByRef LoanAnnexId As Integer)
            Insert(p_loanannex, Nothing, String.Empty, LoanAnnexId)
        End Sub

        Public Shared Sub Insert(ByVal p_loanannex As p_LoanAnnex, ByVal connectionStringName As String, ByRef LoanAnnexId As Integer)
            Insert(p_loanannex, Nothing, connectionStringName, LoanAnnexId)
        End Sub

        ''' <summary>
        ''' With a transaction, the insert joins the caller's unit of work, and the connection stays
        ''' open for the caller to commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_loanannex As p_LoanAnnex, ByVal transaction As DbTransaction, ByRef LoanAnnexId As Integer)
            Insert(p_loanannex, transaction, String.Empty, LoanAnnexId)
        End Sub

        Public Shared Sub Insert(ByVal p_loanannex As p_LoanAnnex, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim i As Integer = 0
            Insert(p_loanannex, transaction, connectionStringName, i)
        End Sub

        Public Shared Sub Insert(ByVal p_loanannex As p_LoanAnnex, ByVal transaction As DbTransaction)
            Dim i As Integer = 0
            Insert(p_loanannex, transaction, String.Empty, i)
        End Sub

        ''' <summary>
        ''' The worker every Insert overload reaches. LoanAnnexId is never written to the table
        ''' because the database assigns it, and it comes back through the ByRef argument.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_loanannex As p_LoanAnnex, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanAnnexId As Integer)

            ' Create the database object.
            Dim dbase As Database
            ' Both null and empty names fall back to the configured default, so passing
            ' String.Empty from the overloads is the same as passing Nothing.
            If String.IsNullOrEmpty(connectionStringName) Then
                dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create Command object.
            Dim dbCom As DbCommand
            ' The column list and the values list must stay in the same order and the same count.
            ' Adding a column means adding it in both places and adding its parameter below.
            Dim insertSql As New StringBuilder()
            Dim paramValue As Object
            insertSql.Append("insert into p_LoanAnnex(")
            insertSql.Append("[LoanCaseId], [AnnexId], [Caption], [SeqNo], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            insertSql.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix. The same call is repeated
            ' when the parameters are added, so the placeholder text and the parameter names
            ' always match.
            insertSql.AppendFormat("{0}", dbase.BuildParameterName("LoanCaseId"))
            insertSql.AppendFormat(", {0}", dbase.BuildParameterName("AnnexId"))
            insertSql.AppendFormat(", {0}", dbase.BuildParameterName("Caption"))
            insertSql.AppendFormat(", {0}", dbase.BuildParameterName("SeqNo"))
            insertSql.AppendFormat(", {0}", dbase.BuildParameterName("Remarks"))
            insertSql.AppendFormat(", {0}", dbase.BuildParameterName("CreatedBy"))
            insertSql.AppendFormat(", {0}", dbase.BuildParameterName("CreatedOn"))
            insertSql.AppendFormat(", {0}", dbase.BuildParameterName("LastModifiedBy"))
            insertSql.AppendFormat(", {0}", dbase.BuildParameterName("LastModifiedOn"))
            insertSql.Append(")")
            ' The trailing select runs in the same batch, so ExecuteScalar gets the identity
            ' created by this insert in this scope rather than one made by another session.
            insertSql.Append(" select scope_identity()")
            dbCom = dbase.GetSqlStringCommand(insertSql.ToString())

            ' Unlike Update, Insert writes every column. A missing value (HasValue False) becomes
            ' DBNull, so the column is set to NULL rather than left out.
            If (p_loanannex.LoanCaseId.HasValue) Then
                paramValue = p_loanannex.LoanCaseId
            Else
                paramValue = DBNull.Value
            End If
            dbase.AddInParameter(dbCom, dbase.BuildParameterName("LoanCaseId"), DbType.Int32, paramValue)
            If (p_loanannex.AnnexId.HasValue) Then
                paramValue = p_loanannex.AnnexId
            Else
                paramValue = DBNull.Value
            End If
            dbase.AddInParameter(dbCom, dbase.BuildParameterName("AnnexId"), DbType.Int32, paramValue)
            ' Strings use Nothing as the missing marker. An empty string is not Nothing, so it is
            ' stored as an empty string, not NULL.
            If (Not p_loanannex.Caption Is Nothing) Then
                paramValue = p_loanannex.Caption
            Else
                paramValue = DBNull.Value
            End If
            dbase.AddInParameter(dbCom, dbase.BuildParameterName("Caption"), DbType.String, paramValue)
            If (p_loanannex.SeqNo.HasValue) Then
                paramValue = p_loanannex.SeqNo
            Else
                paramValue = DBNull.Value
            End If
            dbase.AddInParameter(dbCom, dbase.BuildParameterName("SeqNo"), DbType.Int32, paramValue)
            If (Not p_loanannex.Remarks Is Nothing) Then
                paramValue = p_loanannex.Remarks
            Else
                paramValue = DBNull.Value
            End If
            dbase.AddInParameter(dbCom, dbase.BuildParameterName("Remarks"), DbType.String, paramValue)
            If (p_loanannex.CreatedBy.HasValue) Then
                paramValue = p_loanannex.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            dbase.AddInParameter(dbCom, dbase.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
            ' DateTime.MinValue counts as "no date" here, as well as a missing value. Both store
            ' NULL. Integer.MinValue gets no such treatment in Insert and is written as a number.
            If (p_loanannex.CreatedOn.HasValue AndAlso p_loanannex.CreatedOn.Value <> DateTime.MinValue) Then
                paramValue = p_loanannex.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            dbase.AddInParameter(dbCom, dbase.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
            If (p_loanannex.LastModifiedBy.HasValue) Then
                paramValue = p_loanannex.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            dbase.AddInParameter(dbCom, dbase.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
            If (p_loanannex.LastModifiedOn.HasValue AndAlso p_loanannex.LastModifiedOn.Value <> DateTime.MinValue) Then
                paramValue = p_loanannex.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            dbase.AddInParameter(dbCom, dbase.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
            ' ExecuteScalar returns the scope_identity value as an Object, which is converted to
            ' Integer on assignment to LoanAnnexId.
            Try
                If transaction Is Nothing Then
                    LoanAnnexId = dbase.ExecuteScalar(dbCom)
                Else
                    LoanAnnexId = dbase.ExecuteScalar(dbCom, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this call owns it. Under a transaction it
                ' belongs to the caller, and closing it would end the transaction early.
                If transaction Is Nothing Then
                    If Not dbCom.Connection Is Nothing AndAlso dbCom.Connection.State = ConnectionState.Open Then
                        dbCom.Connection.Close()
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Overloads with no criteria update the row whose key is p_loanannex.LoanAnnexId. A null
        ''' transaction and an empty name mean standalone execution on the default database.
        ''' </summary>
        Public Shared Function Update(ByVal p_loanannex As p_LoanAnnex) As Integer
            Return Update(p_loanannex, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_loanannex As p_LoanAnnex, ByVal transaction As DbTransaction) As Integer
            Return Update(p_loanannex, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_loanannex As p_LoanAnnex, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(p_loanannex, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria string replaces the key filter entirely. Every row it matches gets the same
        ''' set clause, and p_loanannex.LoanAnnexId is then ignored.
        ''' </summary>
        Public Shared Function Update(ByVal p_loanannex As p_LoanAnnex, ByVal criteria As String) As Integer
            Return Update(p_loanannex, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_loanannex As p_LoanAnnex, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(p_loanannex, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal p_loanannex As p_LoanAnnex, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(p_loanannex, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' The worker every Update overload reaches. It is a partial update: only properties that
        ''' hold a value are written, and the others keep their stored values. The return value is
        ''' the number of rows affected.
        ''' </summary>
        Public Shared Function Update(ByVal p_loanannex As p_LoanAnnex, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Create the database object.
            Dim dbase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create Command object.
            Dim dbCom As DbCommand
            ' The set clause is built column by column. A ", " separator goes in front only when
            ' something is already in the builder, so the first chosen column has none.
            Dim updateSql As New StringBuilder()
            If p_loanannex.LoanCaseId.HasValue Then
                If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                    updateSql.Append(", ")
                End If
                updateSql.AppendFormat("LoanCaseId = {0}", dbase.BuildParameterName("LoanCaseId"))
            End If
            If p_loanannex.AnnexId.HasValue Then
                If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                    updateSql.Append(", ")
                End If
                updateSql.AppendFormat("AnnexId = {0}", dbase.BuildParameterName("AnnexId"))
            End If
            If Not p_loanannex.Caption Is Nothing Then
                If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                    updateSql.Append(", ")
                End If
                updateSql.AppendFormat("Caption = {0}", dbase.BuildParameterName("Caption"))
            End If
            If p_loanannex.SeqNo.HasValue Then
                If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                    updateSql.Append(", ")
                End If
                updateSql.AppendFormat("SeqNo = {0}", dbase.BuildParameterName("SeqNo"))
            End If
            If Not p_loanannex.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                    updateSql.Append(", ")
                End If
                updateSql.AppendFormat("Remarks = {0}", dbase.BuildParameterName("Remarks"))
            End If
            If p_loanannex.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                    updateSql.Append(", ")
                End If
                updateSql.AppendFormat("CreatedBy = {0}", dbase.BuildParameterName("CreatedBy"))
            End If
            If p_loanannex.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                    updateSql.Append(", ")
                End If
                updateSql.AppendFormat("CreatedOn = {0}", dbase.BuildParameterName("CreatedOn"))
            End If
            If p_loanannex.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                    updateSql.Append(", ")
                End If
                updateSql.AppendFormat("LastModifiedBy = {0}", dbase.BuildParameterName("LastModifiedBy"))
            End If
            If p_loanannex.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                    updateSql.Append(", ")
                End If
                updateSql.AppendFormat("LastModifiedOn = {0}", dbase.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property holds a value there is nothing to set. The method returns 0 without
            ' running any SQL, even though the database object has already been created.
            If updateSql.Length = 0 Then
                Return 0
            End If

            ' With no criteria the key filter is used, for example "LoanAnnexId = <param>", and
            ' the matching parameter is added further down. With criteria, that text is placed
            ' after "where" exactly as given.
            If String.IsNullOrEmpty(criteria) Then
                updateSql.AppendFormat("  where  LoanAnnexId = {0}", dbase.BuildParameterName("LoanAnnexId"))
            Else
                updateSql.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix goes in last, because the separator checks above test
            ' whether the builder is empty. Adding it first would put a comma before the first
            ' column. For example, with only Caption and SeqNo set, the text becomes "update
            ' p_LoanAnnex set Caption = <p>, SeqNo = <p>  where  LoanAnnexId = <p>".
            updateSql.Insert(0, "update p_LoanAnnex set ")
            dbCom = dbase.GetSqlStringCommand(updateSql.ToString())
            If p_loanannex.LoanCaseId.HasValue Then
                ' In Update, Integer.MinValue is the way to clear a column: a value that is
                ' present but equal to MinValue sends NULL. A missing value leaves the column out
                ' of the statement.
                If p_loanannex.LoanCaseId.Value = Integer.MinValue Then
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("LoanCaseId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("LoanCaseId"), DbType.Int32, p_loanannex.LoanCaseId)
                End If
            End If
            If p_loanannex.AnnexId.HasValue Then
                If p_loanannex.AnnexId.Value = Integer.MinValue Then
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("AnnexId"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("AnnexId"), DbType.Int32, p_loanannex.AnnexId)
                End If
            End If
            ' Strings have no sentinel here. Any non-Nothing Caption, including an empty one, is
            ' written as given, so Update cannot set this column to NULL.
            If Not p_loanannex.Caption Is Nothing Then
                dbase.AddInParameter(dbCom, dbase.BuildParameterName("Caption"), DbType.String, p_loanannex.Caption)
            End If
            If p_loanannex.SeqNo.HasValue Then
                If p_loanannex.SeqNo.Value = Integer.MinValue Then
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("SeqNo"), DbType.Int32, p_loanannex.SeqNo)
                End If
            End If
            If Not p_loanannex.Remarks Is Nothing Then
                dbase.AddInParameter(dbCom, dbase.BuildParameterName("Remarks"), DbType.String, p_loanannex.Remarks)
            End If
            If p_loanannex.CreatedBy.HasValue Then
                If p_loanannex.CreatedBy.Value = Integer.MinValue Then
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("CreatedBy"), DbType.Int32, p_loanannex.CreatedBy)
                End If
            End If
            ' DateTime.MinValue sends NULL for a date that is present. Insert treats MinValue the
            ' same way.
            If p_loanannex.CreatedOn.HasValue Then
                If p_loanannex.CreatedOn.Value = DateTime.MinValue Then
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanannex.CreatedOn)
                End If
            End If
            If p_loanannex.LastModifiedBy.HasValue Then
                If p_loanannex.LastModifiedBy.Value = Integer.MinValue Then
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanannex.LastModifiedBy)
                End If
            End If
            If p_loanannex.LastModifiedOn.HasValue Then
                If p_loanannex.LastModifiedOn.Value = DateTime.MinValue Then
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbase.AddInParameter(dbCom, dbase.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanannex.LastModifiedOn)
                End If
            End If
            ' The key parameter is added only when the key filter was put into the SQL. With
            ' custom criteria, the criteria carry any values they need inside their own text.
            If String.IsNullOrEmpty(criteria) Then
                dbase.AddInParameter(dbCom, dbase.BuildParameterName("LoanAnnexId"), DbType.Int32, p_loanannex.LoanAnnexId)
            End If
            ' Returns the number of rows affected, so 0 means no row matched the filter.
            Try
                If transaction Is Nothing Then
                    Return dbase.ExecuteNonQuery(dbCom)
                Else
                    Return dbase.ExecuteNonQuery(dbCom, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Same ownership rule as Insert: the connection is left open while a caller's
                ' transaction is using it.
                If transaction Is Nothing Then
                    If Not dbCom.Connection Is Nothing AndAlso dbCom.Connection.State = ConnectionState.Open Then
                        dbCom.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes by key: only p_loanannex.LoanAnnexId is read, and every other property is
        ''' ignored.
        ''' </summary>
        Public Shared Function Delete(ByVal p_loanannex As p_LoanAnnex) As Integer
            Return Delete(p_loanannex, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_loanannex As p_LoanAnnex, ByVal transaction As DbTransaction) As Integer
            Return Delete(p_loanannex, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_loanannex As p_LoanAnnex, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(p_loanannex, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' These overloads pass no object, so the criteria string alone decides which rows are
        ''' deleted.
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
        ''' The worker every Delete overload reaches. It returns the number of rows removed. The
        ''' object is used only for its key, and only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal p_loanannex As p_LoanAnnex, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Create the database object.
            Dim dbase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create Command object.
            Dim dbCom As DbCommand
            Dim deleteSql As New StringBuilder()
            deleteSql.AppendFormat("delete from p_LoanAnnex")
            ' Empty criteria means a delete by key using a parameter. Otherwise the criteria text
            ' becomes the where clause as given.
            If String.IsNullOrEmpty(criteria) Then
                deleteSql.AppendFormat(" where LoanAnnexId =  {0}", dbase.BuildParameterName("LoanAnnexId"))
            Else
                deleteSql.AppendFormat(" where {0}", criteria)
            End If
            dbCom = dbase.GetSqlStringCommand(deleteSql.ToString())

            ' The key is read from p_loanannex only on the key path. The criteria overloads pass
            ' Nothing for the object and never reach this line.
            If String.IsNullOrEmpty(criteria) Then
                dbase.AddInParameter(dbCom, dbase.BuildParameterName("LoanAnnexId"), DbType.Int32, p_loanannex.LoanAnnexId)
            End If
            ' The count is held in a variable and returned after the Try block, so the Finally
            ' cleanup runs first.
            Dim returnValue As Integer
            Try
                If transaction Is Nothing Then
                    returnValue = dbase.ExecuteNonQuery(dbCom)
                Else
                    returnValue = dbase.ExecuteNonQuery(dbCom, transaction)
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                If transaction Is Nothing Then
                    If Not dbCom.Connection Is Nothing AndAlso dbCom.Connection.State = ConnectionState.Open Then
                        dbCom.Connection.Close()
                    End If
                End If
            End Try
            Return returnValue
        End Function

        ''' <summary>
        ''' The worker every Retrieve overload reaches. It selects all columns, optionally filtered
        ''' by criteria placed after "where" as given, and returns a list that is empty when no rows
        ''' match.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanAnnex)
            ' Prepare the sql string.
            Dim sqlCommand As String = "select * from p_LoanAnnex"
            ' With no criteria the whole table is returned.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If

            ' Create the database object
            Dim dbase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dr As DbDataReader = Nothing
            Try
                ' BuildList reads the reader to the end before the Return completes, so the
                ' Finally block only closes a reader that is already used up and the list is fully
                ' built.
                dr = dbase.ExecuteReader(CommandType.Text, sqlCommand)
                Return BuildList(dr)
            Catch e As Exception
                Throw e
            Finally
                ' The reader may still be Nothing if ExecuteReader threw. The checks stop the
                ' cleanup from throwing a second error.
                If Not dr Is Nothing Then
                    If Not dr.IsClosed Then
                        dr.Close()
                    End If
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of p_LoanAnnex)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanAnnex)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Returns the single row with the given key, or Nothing when there is none.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal loanannexid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.p_LoanAnnex
            ' The key is formatted into the criteria as an integer, so the text is only digits and
            ' possibly a minus sign. For example, 42 gives the filter "LoanAnnexId = 42".
            Dim p_loanannexList As List(Of p_LoanAnnex) = Retrieve(String.Format("LoanAnnexId = {0}", loanannexid), connectionStringName)
            If p_loanannexList.Count = 0 Then Return Nothing
            ' The first row is taken. A key lookup is expected to match at most one row.
            Return p_loanannexList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal loanannexid As Integer) As Pelravia.Bank.Model.p_LoanAnnex
            Return RetrieveByKey(loanannexid, String.Empty)
        End Function

        ''' <summary>
        ''' Maps each reader row to a new p_LoanAnnex by column name. The query must return every
        ''' column read here, or the indexer throws.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanAnnex)
            Dim p_loanannexList As New List(Of p_LoanAnnex)
            Dim p_loanannex As p_LoanAnnex
            While dataReader.Read()
                p_loanannex = New p_LoanAnnex()
                ' Each column is copied only when it is not DBNull. A NULL column leaves the
                ' property at its default on the newly created object.
                If Not IsDBNull(dataReader("LoanAnnexId")) Then
                    p_loanannex.LoanAnnexId = CType(dataReader("LoanAnnexId"), Integer)
                End If
                If Not IsDBNull(dataReader("LoanCaseId")) Then
                    p_loanannex.LoanCaseId = CType(dataReader("LoanCaseId"), Integer)
                End If
                If Not IsDBNull(dataReader("AnnexId")) Then
                    p_loanannex.AnnexId = CType(dataReader("AnnexId"), Integer)
                End If
                If Not IsDBNull(dataReader("Caption")) Then
                    p_loanannex.Caption = CType(dataReader("Caption"), String)
                End If
                If Not IsDBNull(dataReader("SeqNo")) Then
                    p_loanannex.SeqNo = CType(dataReader("SeqNo"), Integer)
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    p_loanannex.Remarks = CType(dataReader("Remarks"), String)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_loanannex.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    p_loanannex.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_loanannex.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_loanannex.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                p_loanannexList.Add(p_loanannex)
            End While
            Return p_loanannexList
        End Function

        ''' <summary>
        ''' Maps each DataTable row to a new p_LoanAnnex by matching each public property name to a
        ''' column of the same name.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanAnnex)
            ' An empty table returns Nothing, not an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then Return Nothing
            Dim p_loanannexList As New List(Of p_LoanAnnex)
            Dim p_loanannex As New p_LoanAnnex
            ' The property list is fetched once from a sample instance and reused for every row.
            ' That instance is then replaced inside the loop.
            Dim propertyInfo As Reflection.PropertyInfo() = p_loanannex.GetType().GetProperties()
            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                p_loanannex = New p_LoanAnnex
                For Each pInfo As Reflection.PropertyInfo In propertyInfo
                    ' Every public property needs a column with its exact name, or the row indexer
                    ' throws. A DBNull cell sets the property to Nothing, which for a Nullable
                    ' property means no value.
                    If dr(pInfo.Name) Is DBNull.Value Then
                        pInfo.SetValue(p_loanannex, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as is, so the column's type must match the
                        ' property type exactly, for example an Int32 column for an Integer?
                        ' property.
                        pInfo.SetValue(p_loanannex, dr(pInfo.Name), Nothing)
                    End If
                Next
                p_loanannexList.Add(p_loanannex)
            Next
            p_loanannex = Nothing
            propertyInfo = Nothing
            Return p_loanannexList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of p_LoanAnnex and one row per
        ''' object in the list, in list order.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_loanannexList As List(Of p_LoanAnnex)) As DataTable
            ' An empty list returns Nothing, not an empty table, because the column schema is
            ' taken from the first element.
            If p_loanannexList.Count = 0 Then Return Nothing
            Dim propertyInfo As Reflection.PropertyInfo() = p_loanannexList(0).GetType.GetProperties()
            Dim datatable As New DataTable()
            Dim datarow As DataRow
            For i As Integer = 0 To propertyInfo.Length - 1
                Dim Property_ As Reflection.PropertyInfo = propertyInfo(i)
                ' DataColumn cannot use a Nullable type, so the underlying type is used instead,
                ' taken from the type's name.
                If Property_.PropertyType.IsGenericType Then
                    ' For example, "System.Nullable`1[System.Int32]" is cut from "[" to give
                    ' "[System.Int32]", and removing the brackets leaves "System.Int32".
                    ' Type.GetType then resolves it case-insensitively, with throwing turned off.
                    datatable.Columns.Add(New DataColumn(Property_.Name, Type.GetType(Property_.PropertyType.ToString.Substring(Property_.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    datatable.Columns.Add(New DataColumn(Property_.Name, Property_.PropertyType))
                End If
            Next
            For i As Integer = 0 To p_loanannexList.Count - 1
                Dim p_loanannex As p_LoanAnnex = p_loanannexList(i)
                datarow = datatable.NewRow
                For J As Integer = 0 To propertyInfo.Length - 1
                    Dim Property_ As Reflection.PropertyInfo = propertyInfo(J)
                    ' A property with no value (Nothing) is stored as DBNull. This is the reverse
                    ' of ToListOfObjects, which turns DBNull back into Nothing.
                    If Property_.GetValue(p_loanannex, Nothing) Is Nothing Then
                        datarow(Property_.Name) = DBNull.Value
                    Else
                        datarow(Property_.Name) = Property_.GetValue(p_loanannex, Nothing)
                    End If
                Next
                datatable.Rows.Add(datarow)
            Next
            datarow = Nothing
            propertyInfo = Nothing
            Return datatable
        End Function

    End Class
End Namespace
