#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region


Namespace DataAccessLayer

	''' <summary>
	''' Shared-only data access for the i_AssetDisposal table, built on the Enterprise Library
	''' Database class. Insert, Update, Delete and Retrieve each have thin overloads that fill in
	''' defaults (no transaction, no criteria, empty connection string name) and forward to one full
	''' overload that does the work. An empty connection string name always means
	''' ConfigManager.ConnectionStringName. Two reflection-based helpers convert between entity
	''' lists and DataTables.
	''' </summary>
	Public Class i_AssetDisposalDalc

#Region "Insert Methods"

        ''' <summary>
        ''' Callers of this overload cannot see the generated key. The local id is only there to
        ''' satisfy the ByRef parameter of the full overload.
        ''' </summary>
        Public Shared Sub Insert(i_assetdisposal As i_AssetDisposal)
            Dim AssetDisposalId As Integer = 0
            Insert(i_assetdisposal, Nothing, String.Empty, AssetDisposalId)
        End Sub

        Public Shared Sub Insert(i_assetdisposal As i_AssetDisposal, connectionStringName As String)
            Dim AssetDisposalId As Integer = 0
            Insert(i_assetdisposal, Nothing, connectionStringName, AssetDisposalId)
        End Sub

        ''' <summary>
        ''' Runs on the default connection without a transaction. On return, AssetDisposalId holds
        ''' the identity value the database generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(i_assetdisposal As i_AssetDisposal, ByRef AssetDisposalId As Integer)
            Insert(i_assetdisposal, Nothing, String.Empty, AssetDisposalId)
        End Sub

        Public Shared Sub Insert(i_assetdisposal As i_AssetDisposal, connectionStringName As String, ByRef AssetDisposalId As Integer)
            Insert(i_assetdisposal, Nothing, connectionStringName, AssetDisposalId)
        End Sub

        ''' <summary>
        ''' The transaction belongs to the caller. The full overload runs the insert on it and
        ''' leaves its connection open, so the caller must commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(i_assetdisposal As i_AssetDisposal, transaction As DbTransaction, ByRef AssetDisposalId As Integer)
            Insert(i_assetdisposal, transaction, String.Empty, AssetDisposalId)
        End Sub

        Public Shared Sub Insert(i_assetdisposal As i_AssetDisposal, transaction As DbTransaction, connectionStringName As String)
            Dim AssetDisposalId As Integer = 0
            Insert(i_assetdisposal, transaction, connectionStringName, AssetDisposalId)
        End Sub

        Public Shared Sub Insert(i_assetdisposal As i_AssetDisposal, transaction As DbTransaction)
            Dim AssetDisposalId As Integer = 0
            Insert(i_assetdisposal, transaction, String.Empty, AssetDisposalId)
        End Sub

        ''' <summary>
        ''' Builds one parameterised INSERT for all nine data columns and appends a SELECT so the
        ''' same batch returns the new identity. It passes the command to ExecuteScalar, on the
        ''' given transaction if there is one, and writes the result into AssetDisposalId.
        ''' AssetDisposalId itself is never inserted, because the database generates it. Null or
        ''' unset fields are sent as DBNull rather than skipped, so each column is written
        ''' explicitly.
        ''' </summary>
        Public Shared Sub Insert(i_assetdisposal As i_AssetDisposal, transaction As DbTransaction, connectionStringName As String, ByRef AssetDisposalId As Integer)
            Dim db As Database
            ' Resolves which configured database to use. Nothing or an empty name falls back to
            ' the application's configured default name.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim o As Object

            Dim sqlQuery As New StringBuilder

            sqlQuery.Append("insert into i_AssetDisposal(")

            ' The column order here must match the order of the placeholders appended below.
            ' Values are bound by parameter name, but a mismatch between the two lists would pair
            ' columns with the wrong placeholders.
            sqlQuery.Append("[ItemId], [DateofDispose], [PartyName], [SoldValue], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ReceiptNo]")

            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix. The same call is used when
            ' adding the parameters, so each placeholder and its parameter share the exact same
            ' name.
            sqlQuery.Append(String.Format("{0}", db.BuildParameterName("ItemId")))
            sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("DateofDispose")))
            sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("PartyName")))
            sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("SoldValue")))
            sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
            sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
            sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
            sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
            sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("ReceiptNo")))
            sqlQuery.Append(")")

            ' scope_identity() returns the identity created by this INSERT's own scope. The scalar
            ' result of the batch is therefore the new row's key.
            sqlQuery.Append(" select scope_identity()")

            cmd = db.GetSqlStringCommand(sqlQuery.ToString())


            ' Every nullable field follows the same pattern: a missing value becomes DBNull.Value
            ' so the column is stored as NULL.
            If i_assetdisposal.ItemId.HasValue Then
                o = i_assetdisposal.ItemId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, o)

            ' Dates equal to DateTime.MinValue are treated the same as no value. For example, a
            ' DateofDispose left at 1/1/0001 is stored as NULL, not as that date.
            If i_assetdisposal.DateofDispose.HasValue AndAlso i_assetdisposal.DateofDispose.Value <> DateTime.MinValue Then
                o = i_assetdisposal.DateofDispose
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DateofDispose"), DbType.DateTime, o)

            ' Strings are only checked for Nothing. An empty string is written as an empty string,
            ' not as NULL.
            If i_assetdisposal.PartyName IsNot Nothing Then
                o = i_assetdisposal.PartyName
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PartyName"), DbType.String, o)

            If i_assetdisposal.SoldValue.HasValue Then
                o = i_assetdisposal.SoldValue
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("SoldValue"), DbType.Decimal, o)

            If i_assetdisposal.CreatedBy.HasValue Then
                o = i_assetdisposal.CreatedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

            If i_assetdisposal.CreatedOn.HasValue AndAlso i_assetdisposal.CreatedOn.Value <> DateTime.MinValue Then
                o = i_assetdisposal.CreatedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

            If i_assetdisposal.LastModifiedBy.HasValue Then
                o = i_assetdisposal.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

            If i_assetdisposal.LastModifiedOn.HasValue AndAlso i_assetdisposal.LastModifiedOn.Value <> DateTime.MinValue Then
                o = i_assetdisposal.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

            If i_assetdisposal.ReceiptNo IsNot Nothing Then
                o = i_assetdisposal.ReceiptNo
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ReceiptNo"), DbType.String, o)

            ' ExecuteScalar returns an Object, which is converted to Integer on assignment. If the
            ' batch returned no row or NULL, that conversion would fail here.
            Try
                If transaction Is Nothing Then
                    AssetDisposalId = db.ExecuteScalar(cmd)
                Else
                    AssetDisposalId = db.ExecuteScalar(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only when no transaction was supplied, that is,
                ' when this method's own call opened it. A caller's transaction keeps its
                ' connection open for further work.
                If transaction Is Nothing Then
                    If Not cmd.Connection Is Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Updates by primary key with no transaction. Returns the number of rows the UPDATE
        ''' touched, or 0 if the entity has nothing to set.
        ''' </summary>
        Public Shared Function Update(i_assetdisposal As i_AssetDisposal) As Integer
            Dim i As Integer = Update(i_assetdisposal, Nothing, Nothing, String.Empty)
            Update = i
        End Function

        Public Shared Function Update(i_assetdisposal As i_AssetDisposal, transaction As DbTransaction) As Integer
            Dim i As Integer = Update(i_assetdisposal, Nothing, transaction, String.Empty)
            Update = i
        End Function

        Public Shared Function Update(i_assetdisposal As i_AssetDisposal, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim i As Integer = Update(i_assetdisposal, Nothing, transaction, connectionStringName)
            Update = i
        End Function

        ''' <summary>
        ''' Overloads taking criteria replace the default key filter with a caller-supplied WHERE
        ''' body. In that case the entity's AssetDisposalId is ignored.
        ''' </summary>
        Public Shared Function Update(i_assetdisposal As i_AssetDisposal, criteria As String) As Integer
            Dim i As Integer = Update(i_assetdisposal, criteria, Nothing, String.Empty)
            Update = i
        End Function

        Public Shared Function Update(i_assetdisposal As i_AssetDisposal, criteria As String, connectionStringName As String) As Integer
            Dim i As Integer = Update(i_assetdisposal, criteria, Nothing, connectionStringName)
            Update = i
        End Function

        Public Shared Function Update(i_assetdisposal As i_AssetDisposal, criteria As String, transaction As DbTransaction) As Integer
            Dim i As Integer = Update(i_assetdisposal, criteria, transaction, String.Empty)
            Update = i
        End Function

        ''' <summary>
        ''' Builds a partial UPDATE whose SET clause lists only the fields that have a value on the
        ''' entity. A field that is Nothing leaves its column unchanged. A field equal to its type's
        ''' MinValue sets the column to NULL. The WHERE clause is either the primary key or the raw
        ''' criteria text. The method returns ExecuteNonQuery's affected-row count.
        ''' </summary>
        Public Shared Function Update(i_assetdisposal As i_AssetDisposal, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim sqlQuery As New StringBuilder
            ' A separator is added only when something is already in the builder. For example, if
            ' only ItemId and PartyName are set, the clause becomes "ItemId = @ItemId, PartyName =
            ' @PartyName", using the provider's prefix.
            If i_assetdisposal.ItemId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
                sqlQuery.Append(String.Format("ItemId = {0}", db.BuildParameterName("ItemId")))
            End If
            If i_assetdisposal.DateofDispose.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
                sqlQuery.Append(String.Format("DateofDispose = {0}", db.BuildParameterName("DateofDispose")))
            End If
            If i_assetdisposal.PartyName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
                sqlQuery.Append(String.Format("PartyName = {0}", db.BuildParameterName("PartyName")))
            End If
            ' For a Nullable(Of Decimal), IsNot Nothing behaves the same as HasValue.
            If i_assetdisposal.SoldValue IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
                sqlQuery.Append(String.Format("SoldValue = {0}", db.BuildParameterName("SoldValue")))
            End If
            If i_assetdisposal.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
                sqlQuery.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
            End If
            If i_assetdisposal.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
                sqlQuery.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
            End If
            If i_assetdisposal.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
                sqlQuery.Append(String.Format("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
            End If
            If i_assetdisposal.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
                sqlQuery.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
            End If
            If i_assetdisposal.ReceiptNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
                sqlQuery.Append(String.Format("ReceiptNo = {0}", db.BuildParameterName("ReceiptNo")))
            End If

            ' If no field qualified, there is no valid SET clause. The method returns 0 without
            ' sending any command, although the Database object has already been created.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is matched by the entity's AssetDisposalId. With criteria,
            ' the text is appended verbatim after "where", so it must be valid SQL for this table.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.Append(String.Format("  where  AssetDisposalId = {0}", db.BuildParameterName("AssetDisposalId")))
            Else
                sqlQuery.Append(String.Format(" where {0}", criteria))
            End If
            ' The "update ... set" prefix is inserted last so that the length check above sees
            ' only the assignment list.
            sqlQuery.Insert(0, "update i_AssetDisposal set ")
            cmd = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Parameters are added under exactly the same conditions that put their placeholders
            ' into the SET clause, so every placeholder gets one matching parameter. Changing one
            ' condition without the other would break the command.
            If (i_assetdisposal.ItemId.HasValue) Then
                ' Integer.MinValue is the signal to clear the column. For example, CreatedBy =
                ' Integer.MinValue produces "CreatedBy = @CreatedBy" bound to DBNull, and the
                ' column becomes NULL.
                If i_assetdisposal.ItemId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, i_assetdisposal.ItemId)
                End If
            End If
            If (i_assetdisposal.DateofDispose.HasValue) Then
                If i_assetdisposal.DateofDispose.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DateofDispose"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DateofDispose"), DbType.DateTime, i_assetdisposal.DateofDispose)
                End If
            End If
            ' String fields have no clearing value here. A non-Nothing string is always written as
            ' given, and Nothing leaves the column untouched.
            If (i_assetdisposal.PartyName IsNot Nothing) Then
                db.AddInParameter(cmd, db.BuildParameterName("PartyName"), DbType.String, i_assetdisposal.PartyName)
            End If
            If (i_assetdisposal.SoldValue IsNot Nothing) Then
                ' Decimal.MinValue plays the same role for SoldValue: it writes NULL rather than
                ' the number.
                If i_assetdisposal.SoldValue.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("SoldValue"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("SoldValue"), DbType.Decimal, i_assetdisposal.SoldValue)
                End If
            End If
            If (i_assetdisposal.CreatedBy.HasValue) Then
                If i_assetdisposal.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, i_assetdisposal.CreatedBy)
                End If
            End If
            If (i_assetdisposal.CreatedOn.HasValue) Then
                If i_assetdisposal.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_assetdisposal.CreatedOn)
                End If
            End If
            If (i_assetdisposal.LastModifiedBy.HasValue) Then
                If i_assetdisposal.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_assetdisposal.LastModifiedBy)
                End If
            End If
            If (i_assetdisposal.LastModifiedOn.HasValue) Then
                If i_assetdisposal.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_assetdisposal.LastModifiedOn)
                End If
            End If
            If (i_assetdisposal.ReceiptNo IsNot Nothing) Then
                db.AddInParameter(cmd, db.BuildParameterName("ReceiptNo"), DbType.String, i_assetdisposal.ReceiptNo)
            End If
            ' The key parameter is bound only when the default key WHERE clause was used. Caller
            ' criteria carry no parameters of their own.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("AssetDisposalId"), DbType.Int32, i_assetdisposal.AssetDisposalId)
            End If
            Try

                Dim recordsAffected As Integer = 0
                If transaction Is Nothing Then
                    recordsAffected = db.ExecuteNonQuery(cmd)
                Else
                    recordsAffected = db.ExecuteNonQuery(cmd, transaction)
                End If
                ' The return value is the driver's count of rows affected. With the key filter
                ' this is normally 0 or 1. With criteria it can be any number.
                Update = recordsAffected
            Catch ex As Exception
                Throw ex
            Finally
                ' As with Insert, the connection is closed here only when this method owns it,
                ' that is, when no transaction was given.
                If transaction Is Nothing Then
                    If Not cmd.Connection Is Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes the row whose AssetDisposalId matches the entity. Returns the number of rows
        ''' removed.
        ''' </summary>
        Public Shared Function Delete(i_assetdisposal As i_AssetDisposal) As Integer
            Dim i As Integer = Delete(i_assetdisposal, Nothing, Nothing, String.Empty)
            Delete = i
        End Function

        Public Shared Function Delete(i_assetdisposal As i_AssetDisposal, transaction As DbTransaction) As Integer
            Dim i As Integer = Delete(i_assetdisposal, Nothing, transaction, String.Empty)
            Delete = i
        End Function

        Public Shared Function Delete(i_assetdisposal As i_AssetDisposal, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim i As Integer = Delete(i_assetdisposal, Nothing, transaction, connectionStringName)
            Delete = i
        End Function

        ''' <summary>
        ''' Criteria-only overloads pass Nothing for the entity. They depend on criteria being
        ''' non-empty, because an empty value falls back to reading AssetDisposalId from that
        ''' Nothing entity.
        ''' </summary>
        Public Shared Function Delete(criteria As String) As Integer
            Dim i As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Delete = i
        End Function

        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Dim i As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Delete = i
        End Function

        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Dim i As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Delete = i
        End Function

        ''' <summary>
        ''' Builds "delete from i_AssetDisposal" followed by either a key filter or the caller's
        ''' WHERE text, then runs it with ExecuteNonQuery. It runs on the caller's transaction when
        ''' one is given and returns the affected-row count. The entity is read only for its key,
        ''' and only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(i_assetdisposal As i_AssetDisposal, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from i_AssetDisposal")

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where AssetDisposalId =  {0}", db.BuildParameterName("AssetDisposalId"))
            Else
                ' Criteria text is used verbatim. Any value the caller embeds in it is not
                ' parameterised.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlQuery.ToString())


            If String.IsNullOrEmpty(criteria) Then
                ' This is the only place the entity is dereferenced, so it must be non-Nothing
                ' whenever criteria is empty.
                db.AddInParameter(cmd, db.BuildParameterName("AssetDisposalId"), DbType.Int32, i_assetdisposal.AssetDisposalId)
            End If

            Try
                If transaction Is Nothing Then
                    Delete = db.ExecuteNonQuery(cmd)
                Else
                    Delete = db.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is released only when no caller transaction owns it.
                If transaction Is Nothing Then
                    If Not cmd.Connection Is Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Selects every column of i_AssetDisposal, filtered by the raw criteria when given, and
        ''' converts the rows with BuildList. No rows gives an empty list, not Nothing.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of i_AssetDisposal)
            Dim sqlQuery As String = "select * from i_AssetDisposal"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim reader As DbDataReader = Nothing
            Try
                ' This call runs without a transaction. Closing the reader in the Finally block
                ' releases it even if BuildList throws partway through.
                reader = db.ExecuteReader(CommandType.Text, sqlQuery)

                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If (Not reader Is Nothing) AndAlso (Not reader.IsClosed) Then reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Returns every row in the table, using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of i_AssetDisposal)
            Dim i As List(Of i_AssetDisposal) = Retrieve(String.Empty, String.Empty)
            Retrieve = i
        End Function

        Public Shared Function Retrieve(criteria As String) As List(Of i_AssetDisposal)
            Dim i As List(Of i_AssetDisposal) = Retrieve(criteria, String.Empty)
            Retrieve = i
        End Function

        Public Shared Function RetrieveByKey(assetdisposalid As System.Int32, connectionStringName As String) As i_AssetDisposal
            ' The integer key is formatted straight into the criteria, for example 42 gives
            ' "AssetDisposalId = 42". The method returns Nothing when no row matches, and the
            ' first row in reader order otherwise.
            Dim i_assetdisposalList As List(Of i_AssetDisposal) = Retrieve(String.Format("AssetDisposalId = {0}", assetdisposalid), connectionStringName)
            If i_assetdisposalList.Count = 0 Then
                Return Nothing
            End If
            Return i_assetdisposalList(0)
        End Function

        Public Shared Function RetrieveByKey(assetdisposalid As System.Int32) As i_AssetDisposal
            Dim i As i_AssetDisposal = RetrieveByKey(assetdisposalid, String.Empty)
            RetrieveByKey = i
        End Function

        ''' <summary>
        ''' Reads the reader forward to its end and creates one entity per row. Each listed column
        ''' must exist in the result set. A NULL column is skipped, so that property keeps whatever
        ''' value a new i_AssetDisposal has by default.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of i_AssetDisposal)
            Dim i_assetdisposalList As New List(Of i_AssetDisposal)
            Dim i_assetdisposal As i_AssetDisposal
            While dataReader.Read()
                i_assetdisposal = New i_AssetDisposal()
                ' CType requires the database types to convert to the property types. For example,
                ' a SoldValue column read here must convert to Decimal.
                If Not IsDBNull(dataReader("AssetDisposalId")) Then i_assetdisposal.AssetDisposalId = CType(dataReader("AssetDisposalId"), Integer)
                If Not IsDBNull(dataReader("ItemId")) Then i_assetdisposal.ItemId = CType(dataReader("ItemId"), Integer)
                If Not IsDBNull(dataReader("DateofDispose")) Then i_assetdisposal.DateofDispose = CType(dataReader("DateofDispose"), DateTime)
                If Not IsDBNull(dataReader("PartyName")) Then i_assetdisposal.PartyName = CType(dataReader("PartyName"), String)
                If Not IsDBNull(dataReader("SoldValue")) Then i_assetdisposal.SoldValue = CType(dataReader("SoldValue"), Decimal)
                If Not IsDBNull(dataReader("CreatedBy")) Then i_assetdisposal.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                If Not IsDBNull(dataReader("CreatedOn")) Then i_assetdisposal.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("LastModifiedBy")) Then i_assetdisposal.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                If Not IsDBNull(dataReader("LastModifiedOn")) Then i_assetdisposal.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                If Not IsDBNull(dataReader("ReceiptNo")) Then i_assetdisposal.ReceiptNo = CType(dataReader("ReceiptNo"), String)
                i_assetdisposalList.Add(i_assetdisposal)
            End While
            BuildList = i_assetdisposalList
        End Function

        ''' <summary>
        ''' Copies DataTable rows into entities by matching each public property name of
        ''' i_AssetDisposal to a column of the same name. An empty table returns Nothing, not an
        ''' empty list. Every property needs a matching column, and a column value must be
        ''' assignable to its property's type, or SetValue fails.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of i_AssetDisposal)
            Dim i_assetdisposalList As List(Of i_AssetDisposal)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                i_assetdisposalList = New List(Of i_AssetDisposal)
            End If

            Dim i_assetdisposal As New i_AssetDisposal()
            ' The property list is fetched once from a throwaway instance and reused for every
            ' row. The first instance is only a source of type information.
            Dim properties() As System.Reflection.PropertyInfo = i_assetdisposal.[GetType]().GetProperties()
            Dim dataRow As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dataRow = dt.Rows(i)
                i_assetdisposal = New i_AssetDisposal()

                For Each [property] As System.Reflection.PropertyInfo In properties
                    ' DBNull is mapped to Nothing. For a Nullable property that leaves it without
                    ' a value.
                    If dataRow([property].Name) Is DBNull.Value Then
                        [property].SetValue(i_assetdisposal, Nothing, Nothing)
                    Else
                        [property].SetValue(i_assetdisposal, dataRow([property].Name), Nothing)
                    End If
                Next
                i_assetdisposalList.Add(i_assetdisposal)
            Next
            i_assetdisposal = Nothing
            properties = Nothing

            Return i_assetdisposalList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's type, then
        ''' adds one row per item. An empty list returns Nothing. The list itself must not be
        ''' Nothing, since its Count is read first.
        ''' </summary>
        Public Shared Function ToDataTable(i_assetdisposalList As List(Of i_AssetDisposal)) As DataTable
            If i_assetdisposalList.Count = 0 Then
                Return Nothing
            End If

            Dim properties() As System.Reflection.PropertyInfo = i_assetdisposalList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim index As Integer = 0
            While index < properties.Length
                Dim [property] As System.Reflection.PropertyInfo = properties(index)
                ' Generic property types, such as Nullable(Of Int32), are replaced by their type
                ' argument, because a DataColumn cannot use Nullable types. The type's string form
                ' "System.Nullable`1[System.Int32]" is cut at "[" and stripped of brackets,
                ' leaving "System.Int32". Type.GetType then resolves that name without throwing
                ' and ignoring case.
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                index += 1
            End While
            Dim dr As DataRow
            index = 0
            While index < i_assetdisposalList.Count
                Dim i_assetdisposal As i_AssetDisposal = i_assetdisposalList(index)
                dr = dt.NewRow()

                For Each [property] As System.Reflection.PropertyInfo In properties
                    ' Nothing is stored as DBNull.Value. Any other value is stored as returned by
                    ' the property getter.
                    If [property].GetValue(i_assetdisposal, Nothing) Is Nothing Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(i_assetdisposal, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                index += 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End Function

#End Region


	End Class

End Namespace
