' Maps x_CutOffLnCcOdRecovery objects to and from the x_CutOffLnCcOdRecovery table through
' Enterprise Library, with shared insert, update, delete and select methods, plus reflection-based
' conversion to and from a DataTable. Every public overload funnels into one full-signature worker
' per operation. That worker resolves the database from the given connection string name or, when
' that is empty, from ConfigManager.ConnectionStringName. The worker assembles SQL text with names
' from BuildParameterName, adds the matching parameters, and runs the command either on its own
' connection or inside a caller's DbTransaction. Retrieve feeds its reader into BuildList, and
' RetrieveByKey narrows Retrieve to one key; the class keeps no state between calls.
Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Holds only Shared members, so callers never create an instance; the key column
''' CutOffLnCcOdRecoveryId is supplied by the database on insert and is never written by Insert or
''' by Update's set list.
''' </summary>
Public Class x_CutOffLnCcOdRecoveryDalc

#Region "GenerateCodeFromTemplate"


    ''' <summary>
    ''' Each Insert overload without a ByRef id passes a local 0 and discards the new key, and each
    ''' overload without a name passes String.Empty so the worker falls back to the configured
    ''' default connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery)
        Dim CutOffLnCcOdRecoveryId As Integer = 0
        Insert(x_cutofflnccodrecovery, Nothing, String.Empty, CutOffLnCcOdRecoveryId)
    End Sub

    Public Shared Sub Insert(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal connectionStringName As String)
        Dim CutOffLnCcOdRecoveryId As Integer = 0
        Insert(x_cutofflnccodrecovery, Nothing, connectionStringName, CutOffLnCcOdRecoveryId)
    End Sub

    Public Shared Sub Insert(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByRef CutOffLnCcOdRecoveryId As Integer)
        Insert(x_cutofflnccodrecovery, Nothing, String.Empty, CutOffLnCcOdRecoveryId)
    End Sub

    Public Shared Sub Insert(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal connectionStringName As String, ByRef CutOffLnCcOdRecoveryId As Integer)
        Insert(x_cutofflnccodrecovery, Nothing, connectionStringName, CutOffLnCcOdRecoveryId)
    End Sub

    Public Shared Sub Insert(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal transaction As DbTransaction, ByRef CutOffLnCcOdRecoveryId As Integer)
        Insert(x_cutofflnccodrecovery, transaction, String.Empty, CutOffLnCcOdRecoveryId)
    End Sub

    Public Shared Sub Insert(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim CutOffLnCcOdRecoveryId As Integer = 0
        Insert(x_cutofflnccodrecovery, transaction, connectionStringName, CutOffLnCcOdRecoveryId)
    End Sub

    Public Shared Sub Insert(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal transaction As DbTransaction)
        Dim CutOffLnCcOdRecoveryId As Integer = 0
        Insert(x_cutofflnccodrecovery, transaction, String.Empty, CutOffLnCcOdRecoveryId)
    End Sub

    ''' <summary>
    ''' Worker for all Insert overloads: builds one insert with seven parameters, runs it with
    ''' ExecuteScalar and writes the generated key back through the ByRef argument. A Nothing
    ''' transaction makes the command run on its own connection; otherwise it runs inside the
    ''' caller's transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CutOffLnCcOdRecoveryId As Integer)
        Dim db As Database
        ' An empty name and a Nothing name both select the default from ConfigManager, since
        ' String.IsNullOrEmpty treats them alike.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As StringBuilder

        Dim o As Object

        sqlCommand = New StringBuilder()
        sqlCommand.Append("insert into x_CutOffLnCcOdRecovery(")
        sqlCommand.Append("[AccountId], [CutOffDate], [RecoveryAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' The values list must follow the column list order above. Each placeholder comes from
        ' BuildParameterName, so the name in the text matches the one later given to
        ' AddInParameter; on SQL Server, for example, AccountId becomes @AccountId.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CutOffDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("RecoveryAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' The trailing select returns the identity value produced by this insert in the same
        ' scope, which ExecuteScalar reads back as the new key; without it ExecuteScalar would get
        ' no value and CInt would turn that into 0.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Unlike Update, Insert always sends all seven columns. A field without a value or holding
        ' DateTime.MinValue goes in as NULL; any other MinValue is sent as is.
        If x_cutofflnccodrecovery.AccountId.HasValue Then
            ' Assigning a Nullable that has a value to Object boxes the plain Integer, so the
            ' provider receives either an Int32 or DBNull, never a Nullable.
            o = x_cutofflnccodrecovery.AccountId
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, o)

        If x_cutofflnccodrecovery.CutOffDate.HasValue AndAlso x_cutofflnccodrecovery.CutOffDate.Value <> DateTime.MinValue Then
            o = x_cutofflnccodrecovery.CutOffDate
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CutOffDate"), DbType.DateTime, o)

        If x_cutofflnccodrecovery.RecoveryAmount.HasValue Then
            o = x_cutofflnccodrecovery.RecoveryAmount
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("RecoveryAmount"), DbType.Decimal, o)

        If x_cutofflnccodrecovery.CreatedBy.HasValue Then
            o = x_cutofflnccodrecovery.CreatedBy
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

        If x_cutofflnccodrecovery.CreatedOn.HasValue AndAlso x_cutofflnccodrecovery.CreatedOn.Value <> DateTime.MinValue Then
            o = x_cutofflnccodrecovery.CreatedOn
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

        If x_cutofflnccodrecovery.LastModifiedBy.HasValue Then
            o = x_cutofflnccodrecovery.LastModifiedBy
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

        If x_cutofflnccodrecovery.LastModifiedOn.HasValue AndAlso x_cutofflnccodrecovery.LastModifiedOn.Value <> DateTime.MinValue Then
            o = x_cutofflnccodrecovery.LastModifiedOn
        Else
            o = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)
        Try
            If transaction Is Nothing Then
                ' scope_identity yields a numeric value rather than an Integer, so CInt converts
                ' it; a key beyond Integer range would raise an overflow here.
                CutOffLnCcOdRecoveryId = CInt(db.ExecuteScalar(dbCommand))
            Else
                CutOffLnCcOdRecoveryId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Only the connection this call used on its own is closed; with a transaction the
            ' connection belongs to the caller and must stay open until that transaction is
            ' committed or rolled back.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Update overloads without criteria target the row whose key equals the record's
    ''' CutOffLnCcOdRecoveryId; overloads with criteria use that text as the whole where clause
    ''' instead.
    ''' </summary>
    Public Shared Function Update(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery) As Integer
        Dim RowsAffected As Integer = Update(x_cutofflnccodrecovery, Nothing, Nothing, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Update(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal transaction As DbTransaction) As Integer
        Dim RowsAffected As Integer = Update(x_cutofflnccodrecovery, Nothing, transaction, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Update(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim RowsAffected As Integer = Update(x_cutofflnccodrecovery, Nothing, transaction, connectionStringName)
        Return RowsAffected
    End Function

    Public Shared Function Update(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal criteria As String) As Integer
        Dim RowsAffected As Integer = Update(x_cutofflnccodrecovery, criteria, Nothing, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Update(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim RowsAffected As Integer = Update(x_cutofflnccodrecovery, criteria, Nothing, connectionStringName)
        Return RowsAffected
    End Function

    Public Shared Function Update(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim RowsAffected As Integer = Update(x_cutofflnccodrecovery, criteria, transaction, String.Empty)
        Return RowsAffected
    End Function

    ''' <summary>
    ''' Worker for all Update overloads: builds a set list from the fields that have a value,
    ''' appends a key or criteria where clause, binds one parameter per listed field and returns the
    ''' row count from ExecuteNonQuery.
    ''' </summary>
    Public Shared Function Update(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim RowsAffected As Integer
        Dim sqlCommand As New StringBuilder()

        ' Only fields that have a value go into the set list; fields left as Nothing keep their
        ' stored column values. If no field has a value, no statement is sent and 0 is returned.
        If x_cutofflnccodrecovery.AccountId.HasValue Then
            ' The builder is empty until the first listed field, so a comma goes in only between
            ' fields; with only CutOffDate and RecoveryAmount set, for example, the text becomes
            ' "CutOffDate = @CutOffDate, RecoveryAmount = @RecoveryAmount".
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If

        If x_cutofflnccodrecovery.CutOffDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CutOffDate = {0}", db.BuildParameterName("CutOffDate"))
        End If

        If x_cutofflnccodrecovery.RecoveryAmount.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("RecoveryAmount = {0}", db.BuildParameterName("RecoveryAmount"))
        End If

        If x_cutofflnccodrecovery.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_cutofflnccodrecovery.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_cutofflnccodrecovery.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_cutofflnccodrecovery.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' With no criteria the key becomes a parameter. With criteria, the text is placed verbatim
        ' after where and no key parameter is bound, so the criteria must be a complete SQL
        ' condition on its own.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  CutOffLnCcOdRecoveryId = {0}", db.BuildParameterName("CutOffLnCcOdRecoveryId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The update prefix is put at the front only now, after the length check above has used
        ' the builder to detect that no field was listed.
        sqlCommand.Insert(0, "update x_CutOffLnCcOdRecovery set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Each parameter is added under the same HasValue condition that put its field into the
        ' set list, so text and parameters stay one to one. Here the type's MinValue stands for
        ' NULL: AccountId = Integer.MinValue sets the column to NULL, while a Nothing AccountId
        ' leaves it untouched.
        If x_cutofflnccodrecovery.AccountId.HasValue Then
            If x_cutofflnccodrecovery.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_cutofflnccodrecovery.AccountId)
            End If
        End If

        If x_cutofflnccodrecovery.CutOffDate.HasValue Then
            If x_cutofflnccodrecovery.CutOffDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CutOffDate"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CutOffDate"), DbType.DateTime, x_cutofflnccodrecovery.CutOffDate)
            End If
        End If

        If x_cutofflnccodrecovery.RecoveryAmount.HasValue Then
            ' Decimal.MinValue is the NULL marker for the amount, as Integer.MinValue and
            ' DateTime.MinValue are for the other columns.
            If x_cutofflnccodrecovery.RecoveryAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RecoveryAmount"), DbType.Decimal, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("RecoveryAmount"), DbType.Decimal, x_cutofflnccodrecovery.RecoveryAmount)
            End If
        End If

        If x_cutofflnccodrecovery.CreatedBy.HasValue Then
            If x_cutofflnccodrecovery.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_cutofflnccodrecovery.CreatedBy)
            End If
        End If

        If x_cutofflnccodrecovery.CreatedOn.HasValue Then
            If x_cutofflnccodrecovery.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_cutofflnccodrecovery.CreatedOn)
            End If
        End If

        If x_cutofflnccodrecovery.LastModifiedBy.HasValue Then
            If x_cutofflnccodrecovery.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_cutofflnccodrecovery.LastModifiedBy)
            End If
        End If

        If x_cutofflnccodrecovery.LastModifiedOn.HasValue Then
            If x_cutofflnccodrecovery.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_cutofflnccodrecovery.LastModifiedOn)
            End If
        End If

        ' Bound only in the key case, matching the placeholder written into the where clause
        ' above; the key is read from the record, so a key that matches no stored row updates
        ' nothing and returns 0.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CutOffLnCcOdRecoveryId"), DbType.Int32, x_cutofflnccodrecovery.CutOffLnCcOdRecoveryId)
        End If

        Try
            If transaction Is Nothing Then
                RowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                RowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        ' The count comes straight from ExecuteNonQuery, so 0 means no row matched the key or the
        ' criteria.
        Return RowsAffected
    End Function

    ''' <summary>
    ''' Delete overloads taking a record remove the row with that record's key. Those taking
    ''' criteria pass Nothing as the record, which works because the worker reads the record only
    ''' when criteria is empty.
    ''' </summary>
    Public Shared Function Delete(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery) As Integer
        Dim RowsAffected As Integer = Delete(x_cutofflnccodrecovery, Nothing, Nothing, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Delete(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal transaction As DbTransaction) As Integer
        Dim RowsAffected As Integer = Delete(x_cutofflnccodrecovery, Nothing, transaction, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Delete(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim RowsAffected As Integer = Delete(x_cutofflnccodrecovery, Nothing, transaction, connectionStringName)
        Return RowsAffected
    End Function

    ''' <summary>
    ''' Criteria must be non-empty here: an empty string would send the worker to read the key from
    ''' the Nothing record and raise a NullReferenceException.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim RowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim RowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return RowsAffected
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim RowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return RowsAffected
    End Function

    ''' <summary>
    ''' Worker for all Delete overloads: deletes by the record's key when criteria is empty,
    ''' otherwise by the criteria text, and returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim RowsAffected As Integer
        Dim sqlCommand As New StringBuilder()

        sqlCommand.AppendFormat("delete from x_CutOffLnCcOdRecovery")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where CutOffLnCcOdRecoveryId =  {0}", db.BuildParameterName("CutOffLnCcOdRecoveryId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The key parameter is bound only when the where clause above used the key placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CutOffLnCcOdRecoveryId"), DbType.Int32, x_cutofflnccodrecovery.CutOffLnCcOdRecoveryId)
        End If

        Try
            If transaction Is Nothing Then
                RowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                RowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return RowsAffected
    End Function

    ''' <summary>
    ''' Worker for Retrieve and RetrieveByKey: selects every column, optionally filtered by criteria
    ''' placed verbatim after where, and maps the rows with BuildList; empty criteria returns the
    ''' whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_CutOffLnCcOdRecovery)
        Dim sqlCommand As String = "select * from x_CutOffLnCcOdRecovery"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            ' BuildList reads the reader to its end before Return completes. The Finally then
            ' closes the reader, also when mapping throws.
            Return (BuildList(dataReader))
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of x_CutOffLnCcOdRecovery)
        ' Empty criteria and an empty name give every row from the default database.
        Dim x_cutofflnccodrecoverys As List(Of x_CutOffLnCcOdRecovery) = Retrieve(String.Empty, String.Empty)
        Return x_cutofflnccodrecoverys
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_CutOffLnCcOdRecovery)
        Dim x_cutofflnccodrecoverys As List(Of x_CutOffLnCcOdRecovery) = Retrieve(criteria, String.Empty)
        Return x_cutofflnccodrecoverys
    End Function

    ''' <summary>
    ''' The integer key is formatted into the criteria text, so 42 gives "CutOffLnCcOdRecoveryId =
    ''' 42". No match returns Nothing, and several matches return the first row the reader produced.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal cutofflnccodrecoveryid As Integer, ByVal connectionStringName As String) As x_CutOffLnCcOdRecovery
        Dim list As List(Of x_CutOffLnCcOdRecovery) = Retrieve(String.Format("CutOffLnCcOdRecoveryId = {0}", cutofflnccodrecoveryid), connectionStringName)
        If list.Count = 0 Then
            Return Nothing
        Else
            Return list(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal cutofflnccodrecoveryid As Integer) As x_CutOffLnCcOdRecovery
        Dim x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery = RetrieveByKey(cutofflnccodrecoveryid, String.Empty)
        Return x_cutofflnccodrecovery
    End Function

    ''' <summary>
    ''' Reads the reader forward to its end, creating one new record per row. Columns are looked up
    ''' by name, so the select must return every column named here; a NULL column leaves the
    ''' matching property at its default, so a NULL RecoveryAmount leaves it without a value.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_CutOffLnCcOdRecovery)
        Dim x_cutofflnccodrecoveryList As New List(Of x_CutOffLnCcOdRecovery)
        Dim x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery
        Do While dataReader.Read()
            x_cutofflnccodrecovery = New x_CutOffLnCcOdRecovery()
            If Not IsDBNull(dataReader("CutOffLnCcOdRecoveryId")) Then x_cutofflnccodrecovery.CutOffLnCcOdRecoveryId = CType(dataReader("CutOffLnCcOdRecoveryId"), Integer)
            If Not IsDBNull(dataReader("AccountId")) Then x_cutofflnccodrecovery.AccountId = CType(dataReader("AccountId"), Integer)
            If Not IsDBNull(dataReader("CutOffDate")) Then x_cutofflnccodrecovery.CutOffDate = CType(dataReader("CutOffDate"), Date)
            If Not IsDBNull(dataReader("RecoveryAmount")) Then x_cutofflnccodrecovery.RecoveryAmount = CType(dataReader("RecoveryAmount"), Decimal)
            If Not IsDBNull(dataReader("CreatedBy")) Then x_cutofflnccodrecovery.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then x_cutofflnccodrecovery.CreatedOn = CType(dataReader("CreatedOn"), Date)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then x_cutofflnccodrecovery.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then x_cutofflnccodrecovery.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            x_cutofflnccodrecoveryList.Add(x_cutofflnccodrecovery)
        Loop
        Return x_cutofflnccodrecoveryList
    End Function

    ''' <summary>
    ''' Copies every public property of the record by reflection from the same-named column of each
    ''' row, so a table lacking any such column makes the row indexer throw. DBNull becomes Nothing
    ''' and other values are assigned as stored, so each column's type must be assignable to its
    ''' property. A table with no rows returns Nothing, not an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_CutOffLnCcOdRecovery)
        Dim x_cutofflnccodrecoveryList As List(Of x_CutOffLnCcOdRecovery)
        Dim x_cutofflnccodrecovery As x_CutOffLnCcOdRecovery
        Dim dr As DataRow
        Dim i As Integer
        Dim properties() As System.Reflection.PropertyInfo
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            x_cutofflnccodrecoveryList = New List(Of x_CutOffLnCcOdRecovery)
            ' This instance only supplies the property list, which is then reused for every row.
            x_cutofflnccodrecovery = New x_CutOffLnCcOdRecovery()
            properties = x_cutofflnccodrecovery.GetType().GetProperties()
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                x_cutofflnccodrecovery = New x_CutOffLnCcOdRecovery()
                For Each pi As System.Reflection.PropertyInfo In properties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(x_cutofflnccodrecovery, Nothing, Nothing)
                    Else
                        pi.SetValue(x_cutofflnccodrecovery, dr(pi.Name), Nothing)
                    End If
                Next
                x_cutofflnccodrecoveryList.Add(x_cutofflnccodrecovery)
            Next
            x_cutofflnccodrecovery = Nothing
            properties = Nothing
            Return x_cutofflnccodrecoveryList
        End If
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item's runtime type and
    ''' one row per item, in list order. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_cutofflnccodrecoveryList As List(Of x_CutOffLnCcOdRecovery)) As DataTable
        Dim dt As DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim properties() As System.Reflection.PropertyInfo
        If x_cutofflnccodrecoveryList.Count = 0 Then
            Return Nothing
        Else
            properties = x_cutofflnccodrecoveryList.Item(0).GetType.GetProperties()
            dt = New DataTable()
            i = 0
            While (i < properties.Length)
                Dim propertyInfo As System.Reflection.PropertyInfo = properties(i)
                If (propertyInfo.PropertyType.IsGenericType = True) Then
                    ' A DataColumn cannot take a Nullable type, so the code cuts the inner type
                    ' name out of the generic type's text and resolves it with Type.GetType,
                    ' ignoring case and without throwing: for example,
                    ' "System.Nullable`1[System.Int32]" becomes "System.Int32".
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, System.Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If
                i = (i + 1)
            End While
            i = 0
            While (i < x_cutofflnccodrecoveryList.Count)
                Dim item As x_CutOffLnCcOdRecovery = x_cutofflnccodrecoveryList.Item(i)
                dr = dt.NewRow()
                Dim i2 As Integer = 0
                While (i2 < properties.Length)
                    Dim propertyInfo As System.Reflection.PropertyInfo = properties(i2)
                    ' A property holding Nothing, such as an unset Nullable, is stored as
                    ' DBNull.Value, which is how a DataRow cell marks a missing value.
                    If (propertyInfo.GetValue(item, Nothing) Is Nothing) Then
                        dr(propertyInfo.Name) = DBNull.Value
                    Else
                        dr(propertyInfo.Name) = propertyInfo.GetValue(item, Nothing)
                    End If
                    i2 = (i2 + 1)
                End While
                dt.Rows.Add(dr)
                i = (i + 1)
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End If
    End Function

#End Region

End Class
End Namespace
