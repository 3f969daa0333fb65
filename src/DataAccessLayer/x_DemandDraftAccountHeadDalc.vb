Imports System
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Shared, stateless data access for the x_DemandDraftAccountHead table. Every public overload
''' fills in defaults and hands off to one full Insert, Update, Delete or Retrieve. Each full method
''' builds its own SQL text through an Enterprise Library Database object. Adding or renaming a
''' column therefore means changing the SQL text, the parameter binding and BuildList together, or
''' they fall out of step.
''' </summary>
Public Class x_DemandDraftAccountHeadDalc
	''' <summary>
	''' Uses the default connection string and no transaction. The new key is written to a local
	''' variable and then dropped, so a caller who needs the generated id must use an overload with
	''' a ByRef argument.
	''' </summary>
	Public Shared Sub Insert(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead)
                Dim DemandDraftAccountHeadId As Integer = 0
                x_DemandDraftAccountHeadDalc.Insert(x_demanddraftaccounthead, Nothing, String.Empty, DemandDraftAccountHeadId)
	End Sub

	''' <summary>
	''' Uses the named connection string, or the default one when the name is empty, and discards
	''' the generated key.
	''' </summary>
	Public Shared Sub Insert(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal connectionStringName As String)
                Dim DemandDraftAccountHeadId As Integer = 0
                x_DemandDraftAccountHeadDalc.Insert(x_demanddraftaccounthead, Nothing, connectionStringName, DemandDraftAccountHeadId)
	End Sub

	''' <summary>
	''' Uses the default connection string and returns the generated key through the ByRef argument.
	''' </summary>
	Public Shared Sub Insert(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByRef DemandDraftAccountHeadId As Integer)
                x_DemandDraftAccountHeadDalc.Insert(x_demanddraftaccounthead, Nothing, String.Empty, DemandDraftAccountHeadId)
	End Sub

	Public Shared Sub Insert(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal connectionStringName As String, ByRef DemandDraftAccountHeadId As Integer)
                x_DemandDraftAccountHeadDalc.Insert(x_demanddraftaccounthead, Nothing, connectionStringName, DemandDraftAccountHeadId)
	End Sub

	''' <summary>
	''' Runs inside the caller's transaction and returns the generated key. The caller still owns
	''' the commit or rollback.
	''' </summary>
	Public Shared Sub Insert(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal transaction As DbTransaction, ByRef DemandDraftAccountHeadId As Integer)
                x_DemandDraftAccountHeadDalc.Insert(x_demanddraftaccounthead, transaction, String.Empty, DemandDraftAccountHeadId)
    End Sub

	''' <summary>
	''' Runs inside the caller's transaction on the named connection and discards the generated key.
	''' </summary>
	Public Shared Sub Insert(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
                Dim DemandDraftAccountHeadId As Integer = 0
                x_DemandDraftAccountHeadDalc.Insert(x_demanddraftaccounthead, transaction, connectionStringName, DemandDraftAccountHeadId)
	End Sub

	Public Shared Sub Insert(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal transaction As DbTransaction)
        Dim DemandDraftAccountHeadId As Integer = 0
        x_DemandDraftAccountHeadDalc.Insert(x_demanddraftaccounthead, transaction, String.Empty, DemandDraftAccountHeadId)
    End Sub

    ''' <summary>
    ''' Full Insert. The column list names six columns and leaves out DemandDraftAccountHeadId, so
    ''' the database assigns the key. Each nullable property is bound as a typed parameter.
    ''' ExecuteScalar then returns the first column of the first result set, which here is the
    ''' trailing select scope_identity(), and that value is copied into the ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DemandDraftAccountHeadId As Integer)
		Dim db As Database
		' A Nothing or empty name falls back to ConfigManager.ConnectionStringName. Every full
		' method in this class resolves its database the same way.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand

		Dim Sql As New StringBuilder
		Sql.Append("insert into x_DemandDraftAccountHead(")
                Sql.Append("[AccountHeadId], [DoValidate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		Sql.Append(") values( ")
                ' The same BuildParameterName call is used below when each parameter is added.
                ' That keeps each placeholder in the text identical to the name of the parameter
                ' that feeds it.
                Sql.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
                Sql.AppendFormat(", {0}", db.BuildParameterName("DoValidate"))
                Sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
                Sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
                Sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
                Sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		Sql.Append(")")
                ' scope_identity returns the identity generated in this statement's scope. An
                ' identity created by a trigger on another table therefore does not replace the
                ' returned key.
                Sql.Append(" select scope_identity()")
                cmd = db.GetSqlStringCommand(Sql.ToString)

                 ' obj is reused for all six parameters. Every branch assigns it, so no value
                 ' carries over from the previous column.
                 Dim obj as Object
                ' A property without a value is sent as DBNull. Insert always writes all six
                ' columns, so an unset property becomes NULL in the new row rather than being
                ' skipped.
                If x_demanddraftaccounthead.AccountHeadId.HasValue Then
                    obj = x_demanddraftaccounthead.AccountHeadId
                Else
                    obj = System.DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, obj)
                If x_demanddraftaccounthead.DoValidate.HasValue Then
                    obj = x_demanddraftaccounthead.DoValidate
                Else
                    obj = System.DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("DoValidate"), DbType.Boolean, obj)
                If x_demanddraftaccounthead.CreatedBy.HasValue Then
                    obj = x_demanddraftaccounthead.CreatedBy
                Else
                    obj = System.DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
                ' A CreatedOn equal to DateTime.MinValue is treated the same as no value and
                ' stored as NULL. For example, a model built with the parameterless constructor
                ' and then given New DateTime() still inserts NULL.
                If x_demanddraftaccounthead.CreatedOn.HasValue AndAlso x_demanddraftaccounthead.CreatedOn.Value <> DateTime.MinValue Then
                    obj = x_demanddraftaccounthead.CreatedOn
                Else
                    obj = System.DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
                If x_demanddraftaccounthead.LastModifiedBy.HasValue Then
                    obj = x_demanddraftaccounthead.LastModifiedBy
                Else
                    obj = System.DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
                ' LastModifiedOn follows the same DateTime.MinValue rule as CreatedOn.
                If x_demanddraftaccounthead.LastModifiedOn.HasValue AndAlso x_demanddraftaccounthead.LastModifiedOn.Value <> DateTime.MinValue Then
                    obj = x_demanddraftaccounthead.LastModifiedOn
                Else
                    obj = System.DBNull.Value
                End If
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)

		Try
                    ' Without a transaction, the Database object supplies its own connection. With
                    ' one, the command joins the transaction's connection, so the insert commits
                    ' or rolls back together with the caller's other work.
                    If transaction Is Nothing Then
                        ' scope_identity yields a numeric value, which reaches .NET as a Decimal.
                        ' CType narrows it, so 42D becomes 42.
                        DemandDraftAccountHeadId = CType(db.ExecuteScalar(cmd), Integer)
                    Else
                        DemandDraftAccountHeadId = CType(db.ExecuteScalar(cmd, transaction), Integer)
                    End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was passed. A transaction's
			' connection belongs to the caller and must stay open until the caller commits or
			' rolls back.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Sub

	''' <summary>
	''' Overloads without criteria update the single row whose key equals the object's
	''' DemandDraftAccountHeadId. Passing Nothing for criteria and String.Empty for the connection
	''' name selects those defaults in the full overload.
	''' </summary>
	Public Shared Function Update(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead) As Integer
                Return x_DemandDraftAccountHeadDalc.Update(x_demanddraftaccounthead, Nothing, Nothing, String.Empty)	
	End Function

        Public Shared Function Update(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal transaction As DbTransaction) As Integer
                Return x_DemandDraftAccountHeadDalc.Update(x_demanddraftaccounthead, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
                Return x_DemandDraftAccountHeadDalc.Update(x_demanddraftaccounthead, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the caller's text becomes the where clause exactly as written, so one
        ''' call can update many rows. All of them receive the same set values.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal criteria As String) As Integer
		Return x_DemandDraftAccountHeadDalc.Update(x_demanddraftaccounthead, criteria, Nothing, String.Empty)
	End Function

        Public Shared Function Update(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal criteria As String, ByVal connectionStringName As String) As Integer
                Return x_DemandDraftAccountHeadDalc.Update(x_demanddraftaccounthead, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
                Return x_DemandDraftAccountHeadDalc.Update(x_demanddraftaccounthead, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full Update. Only properties that have a value enter the set list, so a property left as
        ''' Nothing keeps its column unchanged rather than clearing it. Returns the number of rows
        ''' affected as reported by ExecuteNonQuery.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
                Dim db As Database

                If (String.IsNullOrEmpty(connectionStringName)) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim cmd As DbCommand

                Dim Sql As New StringBuilder

                If x_demanddraftaccounthead.AccountHeadId.HasValue Then
                    ' A comma is written before every assignment except the first, and the first
                    ' is recognised by the builder still being empty. If only DoValidate and
                    ' LastModifiedBy have values, the list becomes "DoValidate = p, LastModifiedBy
                    ' = p".
                    If Not String.IsNullOrEmpty(Sql.ToString()) Then
                        Sql.Append(", ")
                    End If
                    Sql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
                End If
                If x_demanddraftaccounthead.DoValidate.HasValue Then
                    If Not String.IsNullOrEmpty(Sql.ToString()) Then
                        Sql.Append(", ")
                    End If
                    Sql.AppendFormat("DoValidate = {0}", db.BuildParameterName("DoValidate"))
                End If
                If x_demanddraftaccounthead.CreatedBy.HasValue Then
                    If Not String.IsNullOrEmpty(Sql.ToString()) Then
                        Sql.Append(", ")
                    End If
                    Sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
                End If
                ' Unlike Insert, a CreatedOn of DateTime.MinValue still enters the set list here.
                ' It is turned into NULL when the parameters are bound below.
                If x_demanddraftaccounthead.CreatedOn.HasValue Then
                    If Not String.IsNullOrEmpty(Sql.ToString()) Then
                        Sql.Append(", ")
                    End If
                    Sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
                End If
                If x_demanddraftaccounthead.LastModifiedBy.HasValue Then
                    If Not String.IsNullOrEmpty(Sql.ToString()) Then
                        Sql.Append(", ")
                    End If
                    Sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
                End If
                If x_demanddraftaccounthead.LastModifiedOn.HasValue Then
                    If Not String.IsNullOrEmpty(Sql.ToString()) Then
                        Sql.Append(", ")
                    End If
                    Sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
                End If
                ' No property had a value, so there is nothing to set. The method returns 0
                ' without opening a connection.
                If Sql.Length = 0 Then
                    Return 0
                End If

                ' Without criteria the row is matched on its key. The key's parameter is added
                ' last, after the set parameters.
                If String.IsNullOrEmpty(criteria) Then
                    Sql.AppendFormat("  where  DemandDraftAccountHeadId = {0}", db.BuildParameterName("DemandDraftAccountHeadId"))
                Else
                    Sql.AppendFormat(" where {0}", criteria)
                End If

                ' The "update ... set" prefix is inserted at position 0 only at this point. The
                ' emptiness checks above depend on the builder holding nothing but the set list.
                Sql.Insert(0, "update x_DemandDraftAccountHead set ")
                cmd = db.GetSqlStringCommand(Sql.ToString)

                ' Parameters are added under the same HasValue tests that built the set list, so
                ' each placeholder gets exactly one parameter. Integer.MinValue acts as a marker
                ' for clearing a column: it is sent as DBNull. For example, AccountHeadId =
                ' Integer.MinValue writes NULL, while Nothing leaves the column untouched.
                If x_demanddraftaccounthead.AccountHeadId.HasValue Then
                    If x_demanddraftaccounthead.AccountHeadId.Value = Integer.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, System.DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_demanddraftaccounthead.AccountHeadId)
                    End If
                End If
                ' DoValidate has no clearing marker, so Update can only write True or False to it,
                ' never NULL.
                If x_demanddraftaccounthead.DoValidate.HasValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DoValidate"), DbType.Boolean, x_demanddraftaccounthead.DoValidate)
                End If
                If x_demanddraftaccounthead.CreatedBy.HasValue Then
                    If x_demanddraftaccounthead.CreatedBy.Value = Integer.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_demanddraftaccounthead.CreatedBy)
                    End If
                End If
                ' For dates, DateTime.MinValue plays the role that Integer.MinValue plays for the
                ' integer columns and is written as NULL.
                If x_demanddraftaccounthead.CreatedOn.HasValue Then
                    If x_demanddraftaccounthead.CreatedOn.Value = DateTime.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_demanddraftaccounthead.CreatedOn)
                    End If
                End If
                If x_demanddraftaccounthead.LastModifiedBy.HasValue Then
                    If x_demanddraftaccounthead.LastModifiedBy.Value = Integer.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_demanddraftaccounthead.LastModifiedBy)
                    End If
                End If
                If x_demanddraftaccounthead.LastModifiedOn.HasValue Then
                    If x_demanddraftaccounthead.LastModifiedOn.Value = DateTime.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_demanddraftaccounthead.LastModifiedOn)
                    End If
                End If
                ' The key parameter is added only when the generated where clause refers to it.
                ' Criteria text is expected to carry any values it needs inline.
                If String.IsNullOrEmpty(criteria) Then
                    db.AddInParameter(cmd, db.BuildParameterName("DemandDraftAccountHeadId"), DbType.Int32, x_demanddraftaccounthead.DemandDraftAccountHeadId)
                End If

                Try
                    If transaction Is Nothing Then
                        Return db.ExecuteNonQuery(cmd)
                    Else
                        Return db.ExecuteNonQuery(cmd, transaction)
                    End If
                Catch ex As Exception
                    Throw ex
                Finally
                    ' This follows the same connection-closing rule as Insert: a transaction's
                    ' connection is left open for the caller.
                    If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End Try
        End Function

        ''' <summary>
        ''' Overloads that take the object delete the one row whose key equals its
        ''' DemandDraftAccountHeadId.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead) As Integer
                Return x_DemandDraftAccountHeadDalc.Delete(x_demanddraftaccounthead, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal transaction As DbTransaction) As Integer
                Return x_DemandDraftAccountHeadDalc.Delete(x_demanddraftaccounthead, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
                Return x_DemandDraftAccountHeadDalc.Delete(x_demanddraftaccounthead, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' The model passed on is Nothing, and the full Delete reads the model only when criteria
        ''' is empty. These criteria-only overloads therefore need a non-empty criteria string.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
                Return x_DemandDraftAccountHeadDalc.Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
                Return x_DemandDraftAccountHeadDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
                Return x_DemandDraftAccountHeadDalc.Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full Delete. It removes the row matching the object's key, or every row matching the
        ''' caller's criteria text, and returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
                Dim db As Database

                If (String.IsNullOrEmpty(connectionStringName)) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim cmd As DbCommand

                Dim Sql As New StringBuilder
                ' AppendFormat with no placeholders appends the text unchanged.
                Sql.AppendFormat("delete from x_DemandDraftAccountHead")
                If String.IsNullOrEmpty(criteria) Then
                    Sql.AppendFormat(" where DemandDraftAccountHeadId =  {0}", db.BuildParameterName("DemandDraftAccountHeadId"))
                Else
                    Sql.AppendFormat(" where {0}", criteria)
                End If
                ' The key parameter is bound only on the key path, under the same empty-criteria
                ' test that chose the where clause.
                cmd = db.GetSqlStringCommand(Sql.ToString)

                If String.IsNullOrEmpty(criteria) Then
                    db.AddInParameter(cmd, db.BuildParameterName("DemandDraftAccountHeadId"), DbType.Int32, x_demanddraftaccounthead.DemandDraftAccountHeadId)
                End If

                Try
                    If transaction Is Nothing Then
                        Return db.ExecuteNonQuery(cmd)
                    Else
                        Return db.ExecuteNonQuery(cmd, transaction)
                    End If
                Catch ex As Exception
                    Throw ex
                Finally
                    If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End Try
        End Function

        ''' <summary>
        ''' Full Retrieve. It runs select * with an optional where clause built from the caller's
        ''' text. The reader is then converted to models by BuildList, so the selected columns must
        ''' cover every name BuildList reads.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_DemandDraftAccountHead)
		Dim Sql As String

		Sql = "select * from x_DemandDraftAccountHead"
		If Not String.IsNullOrEmpty(criteria) Then
			Sql = Sql & " where " & criteria
		End If

		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dataReader As DbDataReader = Nothing
		Try
			' The command text is the plain SQL string. No parameters are involved, so any values
			' in the criteria must already be formatted into it.
			dataReader = CType(db.ExecuteReader(CommandType.Text, Sql), DbDataReader)
			' BuildList reads the reader to the end before the Finally block closes it.
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' The reader is closed whether BuildList finishes or throws, and only if it was
			' actually opened and is still open.
			If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Returns every row of the table from the default connection.
	''' </summary>
	Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_DemandDraftAccountHead)
                Return x_DemandDraftAccountHeadDalc.Retrieve(String.Empty, String.Empty)
	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_DemandDraftAccountHead)
		Return x_DemandDraftAccountHeadDalc.Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' The integer key is formatted into criteria text, so 15 gives "DemandDraftAccountHeadId =
	''' 15". Returns the first match, or Nothing when no row has that key.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal demanddraftaccountheadid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_DemandDraftAccountHead
		Dim x_demanddraftaccountheadList As List(Of Pelravia.Bank.Model.x_DemandDraftAccountHead)
                x_demanddraftaccountheadList = x_DemandDraftAccountHeadDalc.Retrieve(String.Format("DemandDraftAccountHeadId = {0}", demanddraftaccountheadid), connectionStringName)
		If x_demanddraftaccountheadList.Count = 0 Then
			Return Nothing
		Else
			Return x_demanddraftaccountheadList(0)
		End If
	End Function

	Public Shared Function RetrieveByKey(ByVal demanddraftaccountheadid As Integer) As Pelravia.Bank.Model.x_DemandDraftAccountHead
                Return x_DemandDraftAccountHeadDalc.RetrieveByKey(demanddraftaccountheadid, String.Empty)
	End Function

	''' <summary>
	''' Creates one model per row and reads each column by name. A DBNull column is skipped, which
	''' leaves that property as Nothing on the freshly created model.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_DemandDraftAccountHead)
		Dim x_demanddraftaccountheadList As New List(Of Pelravia.Bank.Model.x_DemandDraftAccountHead)
		Dim x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead
		While dataReader.Read()
			x_demanddraftaccounthead = New Pelravia.Bank.Model.x_DemandDraftAccountHead
		If Not IsDBNull(dataReader("DemandDraftAccountHeadId")) Then
                        ' CType converts the boxed column value to the property's type. A column
                        ' whose database type differs, such as bigint here, would fail this
                        ' conversion.
                        x_demanddraftaccounthead.DemandDraftAccountHeadId = CType(dataReader("DemandDraftAccountHeadId"), Integer)
		End If
		If Not IsDBNull(dataReader("AccountHeadId")) Then
                        x_demanddraftaccounthead.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
		End If
		If Not IsDBNull(dataReader("DoValidate")) Then
                        x_demanddraftaccounthead.DoValidate = CType(dataReader("DoValidate"), Boolean)
		End If
		If Not IsDBNull(dataReader("CreatedBy")) Then
                        x_demanddraftaccounthead.CreatedBy = CType(dataReader("CreatedBy"), Integer)
		End If
		If Not IsDBNull(dataReader("CreatedOn")) Then
                        x_demanddraftaccounthead.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
		End If
		If Not IsDBNull(dataReader("LastModifiedBy")) Then
                        x_demanddraftaccounthead.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
		End If
		If Not IsDBNull(dataReader("LastModifiedOn")) Then
                        x_demanddraftaccounthead.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
		End If

			x_demanddraftaccountheadList.Add(x_demanddraftaccounthead)
		End While
		Return x_demanddraftaccountheadList
	End Function

	''' <summary>
	''' Maps a DataTable to models by reflection. Each public property of the model is looked up as
	''' a column with the same name, so the table needs one column per property. Returns Nothing,
	''' not an empty list, when the table has no rows.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_DemandDraftAccountHead)
		If dt.Rows.Count = 0 then Return Nothing

		Dim x_demanddraftaccountheadList As New List(Of Pelravia.Bank.Model.x_DemandDraftAccountHead)
		Dim x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead

		x_demanddraftaccounthead = New Pelravia.Bank.Model.x_DemandDraftAccountHead
		' The property list is read once, from a template instance, and reused for every row.
		Dim properties() As PropertyInfo = x_demanddraftaccounthead.GetType.GetProperties
		Dim dr As DataRow

		Dim i As Integer
		For i = 0 To dt.Rows.Count - 1 Step i + 1
			dr = dt.Rows(i)
			x_demanddraftaccounthead  = New Pelravia.Bank.Model.x_DemandDraftAccountHead 
			For Each oPropertyInfo As PropertyInfo In properties
				' DBNull becomes Nothing, which leaves the nullable property without a value. Any
				' other value is passed as is, so its type must suit the property, for example an
				' Int32 column for an Integer? property.
				If dr(oPropertyInfo.Name) Is DBNull.Value Then
					Call oPropertyInfo.SetValue(x_demanddraftaccounthead, Nothing, Nothing)
				Else
					Call oPropertyInfo.SetValue(x_demanddraftaccounthead, dr(oPropertyInfo.Name), Nothing)
				End If
			Next
			x_demanddraftaccountheadList.Add(x_demanddraftaccounthead)
		Next
		x_demanddraftaccounthead = Nothing
		properties = Nothing
		Return x_demanddraftaccountheadList
	End Function

	''' <summary>
	''' The reverse of ToListOfObjects. Returns Nothing for an empty list. Column names and types
	''' come from the first item's properties.
	''' </summary>
	Public Shared Function ToDataTable(ByVal x_demanddraftaccountheadList As List(Of Pelravia.Bank.Model.x_DemandDraftAccountHead)) As DataTable
		If x_demanddraftaccountheadList.Count = 0 Then Return Nothing
		Dim properties() As PropertyInfo = x_demanddraftaccountheadList(0).GetType.GetProperties
		Dim dt As New DataTable
		For Each oPropertyInfo As PropertyInfo In properties
			If oPropertyInfo.PropertyType.IsGenericType Then
				' DataColumn cannot hold a Nullable type, so the underlying type is used.
				' PropertyType.ToString gives "System.Nullable`1[System.Int32]". Taking the text
				' from "[" and removing the brackets leaves "System.Int32", which Type.GetType
				' resolves with throwOnError False and ignoreCase True.
				dt.Columns.Add(New DataColumn(oPropertyInfo.Name, Type.GetType(oPropertyInfo.PropertyType.ToString.Substring(oPropertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(oPropertyInfo.Name, oPropertyInfo.PropertyType))
			End If
		Next

		Dim dr As DataRow

		Dim i As Integer
		For i = 0 To x_demanddraftaccountheadList.Count - 1 Step i + 1

		Dim x_demanddraftaccounthead As Pelravia.Bank.Model.x_DemandDraftAccountHead = x_demanddraftaccountheadList(i)
		dr = dt.NewRow()
		For Each oPropertyInfo As PropertyInfo In properties
			' A property with no value is stored as DBNull, since a DataRow holds DBNull rather
			' than Nothing for missing values.
			If oPropertyInfo.GetValue(x_demanddraftaccounthead, Nothing) Is Nothing Then
				dr(oPropertyInfo.Name) = DBNull.Value
			Else
				dr(oPropertyInfo.Name) = oPropertyInfo.GetValue(x_demanddraftaccounthead, Nothing)
			End If
		Next

			' The row is added only after every column has been filled.
			dt.Rows.Add(dr)
		Next
		dr = Nothing
		properties = Nothing
		Return dt
	End Function

End Class
End Namespace
