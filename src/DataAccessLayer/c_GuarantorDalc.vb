Imports System.Text
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data-access routines for the c_Guarantor table: insert, update, delete and select,
    ''' plus reflection-based conversions between c_Guarantor lists and DataTables. Every write path
    ''' picks its Database the same way: a named connection string, or
    ''' ConfigManager.ConnectionStringName when the name is Nothing or empty. Each write runs either
    ''' on its own or inside a caller's DbTransaction. The many overloads only fill in defaults and
    ''' forward to one full-parameter method per operation, so changes in behavior belong in those
    ''' full methods.
    ''' </summary>
    Public Class c_GuarantorDalc

#Region "Insert Methods"

        ''' <summary>
        ''' Inserts on the default connection with no transaction. The new key is not returned; use
        ''' an overload taking ByRef GuarantorId to get it back.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal c_guarantor As c_Guarantor)
            ' Receives the generated key only to satisfy the ByRef parameter of the full Insert;
            ' the value is then dropped.
            Dim GuarantorId As New Integer()
            Insert(c_guarantor, Nothing, String.Empty, GuarantorId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal c_guarantor As c_Guarantor, ByVal connectionStringName As String)
            Dim GuarantorId As New Integer()
            Insert(c_guarantor, Nothing, connectionStringName, GuarantorId)
        End Sub

        ''' <summary>
        ''' Returns the database-generated key through GuarantorId after the row is written.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal c_guarantor As c_Guarantor, ByRef GuarantorId As Integer)
            Insert(c_guarantor, Nothing, String.Empty, GuarantorId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal c_guarantor As c_Guarantor, ByVal connectionStringName As String, ByRef GuarantorId As Integer)
            Insert(c_guarantor, Nothing, connectionStringName, GuarantorId)
        End Sub

        ''' <summary>
        ''' Inserts inside the caller's transaction, while the Database object is still resolved
        ''' from the configured default connection string name.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal c_guarantor As c_Guarantor, ByVal transaction As DbTransaction, ByRef GuarantorId As Integer)
            Insert(c_guarantor, transaction, String.Empty, GuarantorId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal c_guarantor As c_Guarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim GuarantorId As New Integer()
            Insert(c_guarantor, transaction, connectionStringName, GuarantorId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal c_guarantor As c_Guarantor, ByVal transaction As DbTransaction)
            Dim GuarantorId As New Integer()
            Insert(c_guarantor, transaction, String.Empty, GuarantorId)
        End Sub

        ''' <summary>
        ''' Builds a parameterized INSERT naming every data column except GuarantorId, then appends
        ''' "select scope_identity()" in the same batch so ExecuteScalar returns the identity
        ''' generated for the new row. Properties that are Nothing become DBNull; CreatedOn and
        ''' LastModifiedOn also become DBNull when equal to DateTime.MinValue. Unlike Update,
        ''' integer and decimal properties have no MinValue sentinel here, so Int32.MinValue is
        ''' written as a real value.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal c_guarantor As c_Guarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GuarantorId As Integer)
            Dim db As Database

            ' A Nothing or empty name falls back to the application's configured default
            ' connection string.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand

            Dim builder As New StringBuilder()
            builder.Append("insert into c_Guarantor(")

            ' Each column here pairs by position with a placeholder appended below, so adding or
            ' removing a column means changing both lists and its AddInParameter block.
            builder.Append("[AccountId], [GuarantorAccountId], [Name], [GuaranteeAmount], [SecurityRemarks], [AddressId], [OccupationCode], [OccupationAddressId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            builder.Append(") values( ")
            ' BuildParameterName adds the provider's prefix (for SQL Server, "@AccountId"). The
            ' same call is used when each value is added, so placeholder and parameter name always
            ' agree.
            builder.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            builder.AppendFormat(", {0}", db.BuildParameterName("GuarantorAccountId"))
            builder.AppendFormat(", {0}", db.BuildParameterName("Name"))
            builder.AppendFormat(", {0}", db.BuildParameterName("GuaranteeAmount"))
            builder.AppendFormat(", {0}", db.BuildParameterName("SecurityRemarks"))
            builder.AppendFormat(", {0}", db.BuildParameterName("AddressId"))
            builder.AppendFormat(", {0}", db.BuildParameterName("OccupationCode"))
            builder.AppendFormat(", {0}", db.BuildParameterName("OccupationAddressId"))
            builder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            builder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            builder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            builder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

            builder.Append(")")
            ' scope_identity() returns the identity created in the current scope, so identity
            ' values produced in other scopes do not end up in GuarantorId.
            builder.Append(" select scope_identity()")

            sqlCommand = db.GetSqlStringCommand(builder.ToString())

            ' A single holder is reused; each block below overwrites it before the matching
            ' AddInParameter, so a new column needs both its own branch and its own AddInParameter
            ' call.
            Dim paramvalue As Object

            If c_guarantor.AccountId IsNot Nothing Then
                paramvalue = c_guarantor.AccountId
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, paramvalue)

            If c_guarantor.GuarantorAccountId IsNot Nothing Then
                paramvalue = c_guarantor.GuarantorAccountId
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("GuarantorAccountId"), DbType.Int32, paramvalue)

            If c_guarantor.Name IsNot Nothing Then
                paramvalue = c_guarantor.Name
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("Name"), DbType.String, paramvalue)

            If c_guarantor.GuaranteeAmount IsNot Nothing Then
                paramvalue = c_guarantor.GuaranteeAmount
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("GuaranteeAmount"), DbType.Decimal, paramvalue)

            If c_guarantor.SecurityRemarks IsNot Nothing Then
                paramvalue = c_guarantor.SecurityRemarks
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("SecurityRemarks"), DbType.String, paramvalue)

            If c_guarantor.AddressId IsNot Nothing Then
                paramvalue = c_guarantor.AddressId
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("AddressId"), DbType.Int32, paramvalue)

            If c_guarantor.OccupationCode IsNot Nothing Then
                paramvalue = c_guarantor.OccupationCode
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, paramvalue)

            If c_guarantor.OccupationAddressId IsNot Nothing Then
                paramvalue = c_guarantor.OccupationAddressId
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("OccupationAddressId"), DbType.Int32, paramvalue)

            If c_guarantor.CreatedBy IsNot Nothing Then
                paramvalue = c_guarantor.CreatedBy
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramvalue)

            ' AndAlso guards .Value so a Nothing date is never dereferenced. A date equal to
            ' DateTime.MinValue, the default DateTime value, is stored as NULL rather than as year
            ' 1.
            If c_guarantor.CreatedOn IsNot Nothing AndAlso c_guarantor.CreatedOn.Value <> DateTime.MinValue Then
                paramvalue = c_guarantor.CreatedOn
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramvalue)

            If c_guarantor.LastModifiedBy IsNot Nothing Then
                paramvalue = c_guarantor.LastModifiedBy
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramvalue)

            If c_guarantor.LastModifiedOn IsNot Nothing AndAlso c_guarantor.LastModifiedOn.Value <> DateTime.MinValue Then
                paramvalue = c_guarantor.LastModifiedOn
            Else
                paramvalue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramvalue)

            ' With no transaction the Database object supplies its own connection; with one, the
            ' command runs on the transaction's connection so it commits or rolls back with the
            ' caller's other work.
            Try
                If transaction Is Nothing Then
                    ' CInt converts the scalar returned by scope_identity to the integer key
                    ' handed back to the caller.
                    GuarantorId = CInt(db.ExecuteScalar(sqlCommand))
                Else
                    GuarantorId = CInt(db.ExecuteScalar(sqlCommand, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Closing is skipped for transactional calls because the caller owns that
                ' connection and still needs it open to commit or roll back.
                If transaction Is Nothing Then
                    If sqlCommand.Connection IsNot Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Updates the row whose GuarantorId matches the object's key, on the default connection
        ''' with no transaction, and returns the number of rows changed.
        ''' </summary>
        Public Shared Function Update(ByVal c_guarantor As c_Guarantor) As Integer
            Return Update(c_guarantor, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal c_guarantor As c_Guarantor, ByVal transaction As DbTransaction) As Integer
            Return Update(c_guarantor, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal c_guarantor As c_Guarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(c_guarantor, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria overloads replace the key match with a raw WHERE condition, so every row
        ''' matching it receives the same SET values.
        ''' </summary>
        Public Shared Function Update(ByVal c_guarantor As c_Guarantor, ByVal criteria As String) As Integer
            Return Update(c_guarantor, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal c_guarantor As c_Guarantor, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(c_guarantor, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal c_guarantor As c_Guarantor, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(c_guarantor, criteria, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal c_guarantor As c_Guarantor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand

            Dim builder As New StringBuilder()

            If c_guarantor.AccountId IsNot Nothing Then
                ' Checking whether anything has been written yet decides whether a comma is
                ' needed, so the first included column gets none, whichever property it belongs
                ' to.
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If c_guarantor.GuarantorAccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("GuarantorAccountId = {0}", db.BuildParameterName("GuarantorAccountId"))
            End If
            If c_guarantor.Name IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If
            If c_guarantor.GuaranteeAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("GuaranteeAmount = {0}", db.BuildParameterName("GuaranteeAmount"))
            End If
            If c_guarantor.SecurityRemarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("SecurityRemarks = {0}", db.BuildParameterName("SecurityRemarks"))
            End If
            If c_guarantor.AddressId IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
            End If
            If c_guarantor.OccupationCode IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("OccupationCode = {0}", db.BuildParameterName("OccupationCode"))
            End If
            If c_guarantor.OccupationAddressId IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("OccupationAddressId = {0}", db.BuildParameterName("OccupationAddressId"))
            End If
            If c_guarantor.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If c_guarantor.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If c_guarantor.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If c_guarantor.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If

                builder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' With nothing to set, the method returns 0 without executing; callers cannot tell
            ' this apart from an update that matched no rows.
            If builder.Length = 0 Then
                Return 0
            End If

            ' The key-based WHERE uses a GuarantorId parameter added further down. Caller-supplied
            ' criteria is inserted as given, and no key parameter is added for it.
            If String.IsNullOrEmpty(criteria) Then
                builder.AppendFormat("  where  GuarantorId = {0}", db.BuildParameterName("GuarantorId"))
            Else
                builder.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is inserted at position 0 only after the emptiness check
            ' above, because that check relies on the builder holding just the SET list.
            builder.Insert(0, "update c_Guarantor set ")
            sqlCommand = db.GetSqlStringCommand(builder.ToString())

            ' This second pass must use the same Nothing tests as the SET pass, so every
            ' placeholder written above gets exactly one parameter. If the two passes differ, the
            ' command fails when it runs.
            If c_guarantor.AccountId IsNot Nothing Then
                ' Int32.MinValue is the sentinel meaning "set this column to NULL".
                If CInt(c_guarantor.AccountId) = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, c_guarantor.AccountId)
                End If
            End If
            If c_guarantor.GuarantorAccountId IsNot Nothing Then
                If CInt(c_guarantor.GuarantorAccountId) = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("GuarantorAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("GuarantorAccountId"), DbType.Int32, c_guarantor.GuarantorAccountId)
                End If
            End If
            ' Strings are bound as given, including an empty string; only Nothing keeps Name out
            ' of the statement.
            If c_guarantor.Name IsNot Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Name"), DbType.String, c_guarantor.Name)
            End If
            If c_guarantor.GuaranteeAmount IsNot Nothing Then
                ' CDec unwraps the value for the Decimal.MinValue sentinel comparison.
                If CDec(c_guarantor.GuaranteeAmount) = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("GuaranteeAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("GuaranteeAmount"), DbType.Decimal, c_guarantor.GuaranteeAmount)
                End If
            End If
            If c_guarantor.SecurityRemarks IsNot Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("SecurityRemarks"), DbType.String, c_guarantor.SecurityRemarks)
            End If
            If c_guarantor.AddressId IsNot Nothing Then
                If CInt(c_guarantor.AddressId) = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AddressId"), DbType.Int32, c_guarantor.AddressId)
                End If
            End If
            If c_guarantor.OccupationCode IsNot Nothing Then
                If CInt(c_guarantor.OccupationCode) = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, c_guarantor.OccupationCode)
                End If
            End If
            If c_guarantor.OccupationAddressId IsNot Nothing Then
                If CInt(c_guarantor.OccupationAddressId) = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OccupationAddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("OccupationAddressId"), DbType.Int32, c_guarantor.OccupationAddressId)
                End If
            End If
            If c_guarantor.CreatedBy IsNot Nothing Then
                If CInt(c_guarantor.CreatedBy) = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_guarantor.CreatedBy)
                End If
            End If
            ' As in Insert, DateTime.MinValue means NULL. In Update, however, a Nothing date drops
            ' the column from the statement instead of writing NULL.
            If c_guarantor.CreatedOn IsNot Nothing Then
                If CDate(c_guarantor.CreatedOn) = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_guarantor.CreatedOn)
                End If
            End If
            If c_guarantor.LastModifiedBy IsNot Nothing Then
                If CInt(c_guarantor.LastModifiedBy) = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_guarantor.LastModifiedBy)
                End If
            End If
            If c_guarantor.LastModifiedOn IsNot Nothing Then
                If CDate(c_guarantor.LastModifiedOn) = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_guarantor.LastModifiedOn)
                End If
            End If
            ' Only the key-based WHERE declares the GuarantorId placeholder, so its value is bound
            ' only then.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("GuarantorId"), DbType.Int32, c_guarantor.GuarantorId)
            End If

            Try
                Dim rowsAffected As Integer
                ' ExecuteNonQuery returns the affected-row count, which the method passes back
                ' unchanged; 0 means no row matched.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
                End If

                Return rowsAffected
            Catch ex As Exception
                Throw ex
            Finally
                ' Same connection rule as Insert: only standalone calls close the command's
                ' connection.
                If transaction Is Nothing Then
                    If sqlCommand.Connection IsNot Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes the single row whose GuarantorId matches the object's key.
        ''' </summary>
        Public Shared Function Delete(ByVal c_guarantor As c_Guarantor) As Integer
            Return Delete(c_guarantor, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal c_guarantor As c_Guarantor, ByVal transaction As DbTransaction) As Integer
            Return Delete(c_guarantor, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal c_guarantor As c_Guarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(c_guarantor, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria-only overloads pass Nothing for the object, so criteria must be non-empty.
        ''' An empty string takes the key path, which reads GuarantorId from that Nothing object.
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
        ''' With empty criteria, deletes by the object's GuarantorId through a parameter. Otherwise
        ''' it appends the criteria as given after " where " and ignores the object. A WHERE clause
        ''' is always present, so the delete reaches every row only if the criteria itself matches
        ''' every row. Returns the number of rows affected.
        ''' </summary>
        Public Shared Function Delete(ByVal c_guarantor As c_Guarantor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim builder As New StringBuilder()

            builder.AppendFormat("delete from c_Guarantor")
            If String.IsNullOrEmpty(criteria) Then
                builder.AppendFormat(" where GuarantorId =  {0}", db.BuildParameterName("GuarantorId"))
            Else
                builder.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = db.GetSqlStringCommand(builder.ToString())

            ' Bound only on the key path, matching the placeholder choice above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("GuarantorId"), DbType.Int32, c_guarantor.GuarantorId)
            End If

            Try
                Dim rowsAffected As Integer
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
                End If

                Return rowsAffected
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If sqlCommand.Connection IsNot Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Select Methods"

        ''' <summary>
        ''' Runs "select *" on the table, appending criteria as a WHERE condition as given when it
        ''' is not empty; empty criteria returns every row. BuildList reads the reader to the end
        ''' before the Finally block closes it.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_Guarantor)
            Dim sqlCommand As String = "select * from c_Guarantor"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand = sqlCommand & " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim result As DbDataReader = Nothing
            Try
                result = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(result)
            Catch ex As Exception
                Throw ex
            Finally
                ' The IsClosed check avoids closing twice, and result stays Nothing if
                ' ExecuteReader itself threw.
                If Not result Is Nothing AndAlso Not result.IsClosed Then
                    result.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns all rows using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of c_Guarantor)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_Guarantor)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the integer key into the criteria text; for example, 42 gives "GuarantorId =
        ''' 42". Returns the first matching object, or Nothing when no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal guarantorid As Integer, ByVal connectionStringName As String) As c_Guarantor
            Dim c_guarantor As List(Of c_Guarantor) = Retrieve(String.Format("GuarantorId = {0}", guarantorid), connectionStringName)
            If c_guarantor.Count = 0 Then
                Return Nothing
            Else
                Return c_guarantor.Item(0)
            End If
        End Function

        ''' <summary>
        ''' Same key lookup on the default connection string.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal guarantorid As Integer) As c_Guarantor
            Return RetrieveByKey(guarantorid, String.Empty)
        End Function

        ''' <summary>
        ''' Reads columns by name, so column order from "select *" does not matter, but each named
        ''' column must exist in the result or the indexer throws. DBNull columns are skipped,
        ''' leaving the property at whatever a new c_Guarantor holds.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_Guarantor)
            Dim c_guarantorList As New List(Of c_Guarantor)

            While dataReader.Read()
                Dim c_guarantor As New c_Guarantor()
                If Not IsDBNull(dataReader("GuarantorId")) Then c_guarantor.GuarantorId = CInt(dataReader("GuarantorId"))
                If Not IsDBNull(dataReader("AccountId")) Then c_guarantor.AccountId = CInt(dataReader("AccountId"))
                If Not IsDBNull(dataReader("GuarantorAccountId")) Then c_guarantor.GuarantorAccountId = CInt(dataReader("GuarantorAccountId"))
                If Not IsDBNull(dataReader("Name")) Then c_guarantor.Name = CStr(dataReader("Name"))
                If Not IsDBNull(dataReader("GuaranteeAmount")) Then c_guarantor.GuaranteeAmount = CDec(dataReader("GuaranteeAmount"))
                If Not IsDBNull(dataReader("SecurityRemarks")) Then c_guarantor.SecurityRemarks = CStr(dataReader("SecurityRemarks"))
                If Not IsDBNull(dataReader("AddressId")) Then c_guarantor.AddressId = CInt(dataReader("AddressId"))
                If Not IsDBNull(dataReader("OccupationCode")) Then c_guarantor.OccupationCode = CInt(dataReader("OccupationCode"))
                If Not IsDBNull(dataReader("OccupationAddressId")) Then c_guarantor.OccupationAddressId = CInt(dataReader("OccupationAddressId"))
                If Not IsDBNull(dataReader("CreatedBy")) Then c_guarantor.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then c_guarantor.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then c_guarantor.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then c_guarantor.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                ' Each row produces a new object, so list entries never share state.
                c_guarantorList.Add(c_guarantor)
            End While

            Return c_guarantorList
        End Function

        ''' <summary>
        ''' Copies each DataTable row into a new c_Guarantor by reflection. Every public property is
        ''' looked up by its own name as a column, so the table needs a column for each property,
        ''' and each non-null value must already be assignable to that property's type because no
        ''' conversion is done. A table with zero rows yields Nothing, not an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_Guarantor)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim c_guarantor As c_Guarantor
                Dim list As List(Of c_Guarantor) = New List(Of c_Guarantor)()

                c_guarantor = New c_Guarantor()
                ' Property metadata is fetched once from a throwaway instance and reused for every
                ' row.
                Dim pinfoarray As Reflection.PropertyInfo() = c_guarantor.GetType().GetProperties()

                For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                    Dim row As DataRow = CType(dt.Rows(i), DataRow)
                    c_guarantor = New c_Guarantor()

                    For Each prop As Reflection.PropertyInfo In pinfoarray
                        ' DBNull maps to Nothing. For a non-nullable value-type property, SetValue
                        ' with Nothing stores that type's default value.
                        If row(prop.Name) Is System.DBNull.Value Then
                            prop.SetValue(c_guarantor, Nothing, Nothing)
                        Else
                            prop.SetValue(c_guarantor, row(prop.Name), Nothing)
                        End If
                    Next

                    list.Add(c_guarantor)
                Next

                c_guarantor = Nothing
                pinfoarray = Nothing

                Return list

            End If
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first list element and one
        ''' row per element. An empty list yields Nothing rather than an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal c_guarantorList As List(Of c_Guarantor)) As DataTable
            If c_guarantorList.Count = 0 Then
                Return Nothing
            Else
                Dim dt As DataTable
                Dim row As DataRow
                Dim c_guarantor As c_Guarantor
                Dim pinfoarray As Reflection.PropertyInfo() = c_guarantorList(0).GetType().GetProperties()

                dt = New DataTable()

                For Each prop As Reflection.PropertyInfo In pinfoarray
                    ' For a generic type such as Nullable(Of Integer), the name
                    ' "System.Nullable`1[System.Int32]" is cut at "[" and stripped of brackets to
                    ' "System.Int32", because a DataColumn cannot use Nullable(Of T) as its
                    ' DataType; nulls are carried as DBNull instead. Type.GetType is called with
                    ' throwOnError False and ignoreCase True.
                    If prop.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                    End If
                Next

                ' Columns come from the first element's type, and every element is read through
                ' that same property list.
                For i As Integer = 0 To c_guarantorList.Count - 1 Step 1
                    c_guarantor = CType(c_guarantorList(i), c_Guarantor)
                    row = dt.NewRow()

                    For Each prop As Reflection.PropertyInfo In pinfoarray
                        ' A Nothing property value is written as DBNull, the DataTable's marker
                        ' for a missing value, which also matches how ToListOfObjects reads it
                        ' back.
                        If prop.GetValue(c_guarantor, Nothing) Is Nothing Then
                            row(prop.Name) = DBNull.Value
                        Else
                            row(prop.Name) = prop.GetValue(c_guarantor, Nothing)
                        End If
                    Next

                    dt.Rows.Add(row)
                Next

                row = Nothing
                pinfoarray = Nothing

                Return dt
            End If
        End Function

#End Region

    End Class
End Namespace
