Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text
Imports System.Data.Common
Imports System.Reflection


Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Every member is Shared and the class keeps no fields, so each call builds its own Database
    ''' and nothing carries over between calls. An empty or Nothing connection string name falls
    ''' back to ConfigManager.ConnectionStringName. A Nothing transaction means the call runs on its
    ''' own connection rather than inside the caller's unit of work.
    ''' </summary>
    Public Class p_ApplicantAddressDalc


#Region "Insert Method"

        ''' <summary>
        ''' These overloads all pass their arguments on to the four-argument Insert below. Those
        ''' without a ByRef ApplicantAddressId pass in a local zero and discard the identity the
        ''' insert produces. Callers that need the new key must use an overload that takes it ByRef.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_applicantaddress As p_ApplicantAddress)
            Dim ApplicantAddressId As Integer = 0
            p_ApplicantAddressDalc.Insert(p_applicantaddress, Nothing, String.Empty, ApplicantAddressId)
        End Sub

        Public Shared Sub Insert(ByVal p_applicantaddress As p_ApplicantAddress, ByVal connectionStringName As String)
            Dim ApplicantAddressId As Integer = 0
            p_ApplicantAddressDalc.Insert(p_applicantaddress, Nothing, connectionStringName, ApplicantAddressId)
        End Sub

        ''' <summary>
        ''' The generated key is written back through the ByRef argument only after the insert
        ''' succeeds. If the insert fails, the argument keeps whatever value the caller passed in.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_applicantaddress As p_ApplicantAddress, ByRef ApplicantAddressId As Integer)
            p_ApplicantAddressDalc.Insert(p_applicantaddress, Nothing, String.Empty, ApplicantAddressId)
        End Sub

        Public Shared Sub Insert(ByVal p_applicantaddress As p_ApplicantAddress, ByVal connectionStringName As String, ByRef ApplicantAddressId As Integer)
            p_ApplicantAddressDalc.Insert(p_applicantaddress, Nothing, connectionStringName, ApplicantAddressId)
        End Sub

        ''' <summary>
        ''' Passing a transaction makes the insert part of it. The connection is then left open for
        ''' the caller, who commits or rolls back.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_applicantaddress As p_ApplicantAddress, ByVal transaction As DbTransaction, ByRef ApplicantAddressId As Integer)
            p_ApplicantAddressDalc.Insert(p_applicantaddress, transaction, String.Empty, ApplicantAddressId)
        End Sub

        Public Shared Sub Insert(ByVal p_applicantaddress As p_ApplicantAddress, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim ApplicantAddressId As Integer = 0
            p_ApplicantAddressDalc.Insert(p_applicantaddress, transaction, connectionStringName, ApplicantAddressId)
        End Sub

        Public Shared Sub Insert(ByVal p_applicantaddress As p_ApplicantAddress, ByVal transaction As DbTransaction)
            Dim ApplicantAddressId As Integer = 0
            p_ApplicantAddressDalc.Insert(p_applicantaddress, transaction, String.Empty, ApplicantAddressId)
        End Sub

        ''' <summary>
        ''' Builds one parameterised INSERT batch, binds a value for every column, runs the batch
        ''' and reads back the identity. Nothing or a missing value is bound as NULL. Because every
        ''' column is listed explicitly, a NULL sent here overrides any database default for that
        ''' column.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_applicantaddress As p_ApplicantAddress, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ApplicantAddressId As Integer)
            Dim db As Database
            ' An empty or Nothing name uses the configured default. Any other name must be present
            ' in configuration, or CreateDatabase fails before any SQL is built.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim tempVar As New StringBuilder
            ' The column list here and the placeholder list below must stay in the same order and
            ' count. Values are matched to columns by position, not by parameter name.
            tempVar.Append("insert into p_ApplicantAddress(")
            tempVar.Append("[ApplicantId], [ApplicantAddressTypeId], [Address1], [Address2], [Address3], [Address4], [Address5], [PhoneNo1], [PhoneNo2], [PhoneNo3], [PhoneNo4], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            tempVar.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix. The placeholder here and
            ' the parameter registered later must both be built from the same bare name so that
            ' they match.
            tempVar.AppendFormat("{0}", db.BuildParameterName("ApplicantId"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("ApplicantAddressTypeId"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("Address1"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("Address2"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("Address3"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("Address4"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("Address5"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("PhoneNo1"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("PhoneNo2"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("PhoneNo3"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("PhoneNo4"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            tempVar.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            tempVar.Append(")")

            ' Appending scope_identity() to the same batch makes ExecuteScalar return the identity
            ' generated by this INSERT in this scope. It will not return one produced by a trigger
            ' or by another session.
            tempVar.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(tempVar.ToString())

            ' paramValue is reused for every column. Each If block overwrites it before the
            ' matching AddInParameter, so both branches of every block must assign it.
            Dim paramValue As Object
            ' A Nullable that has a value is bound as its underlying Int32. One without a value
            ' becomes DBNull.Value, which stores NULL in the row.
            If p_applicantaddress.ApplicantId.HasValue Then
                paramValue = p_applicantaddress.ApplicantId
            Else
                paramValue = DBNull.Value
            End If
            ' The name given here is built by the same call as the placeholder above, which is how
            ' the command pairs the value with its position in the VALUES list.
            db.AddInParameter(dbCommand, db.BuildParameterName("ApplicantId"), DbType.Int32, paramValue)

            If p_applicantaddress.ApplicantAddressTypeId.HasValue Then
                paramValue = p_applicantaddress.ApplicantAddressTypeId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ApplicantAddressTypeId"), DbType.Int32, paramValue)

            ' Strings are tested only for Nothing. An empty string is stored as an empty string,
            ' not as NULL.
            If p_applicantaddress.Address1 IsNot Nothing Then
                paramValue = p_applicantaddress.Address1
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address1"), DbType.String, paramValue)

            If p_applicantaddress.Address2 IsNot Nothing Then
                paramValue = p_applicantaddress.Address2
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address2"), DbType.String, paramValue)

            If p_applicantaddress.Address3 IsNot Nothing Then
                paramValue = p_applicantaddress.Address3
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address3"), DbType.String, paramValue)

            If p_applicantaddress.Address4 IsNot Nothing Then
                paramValue = p_applicantaddress.Address4
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address4"), DbType.String, paramValue)

            If p_applicantaddress.Address5 IsNot Nothing Then
                paramValue = p_applicantaddress.Address5
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address5"), DbType.String, paramValue)

            If p_applicantaddress.PhoneNo1 IsNot Nothing Then
                paramValue = p_applicantaddress.PhoneNo1
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo1"), DbType.String, paramValue)

            If p_applicantaddress.PhoneNo2 IsNot Nothing Then
                paramValue = p_applicantaddress.PhoneNo2
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo2"), DbType.String, paramValue)

            If p_applicantaddress.PhoneNo3 IsNot Nothing Then
                paramValue = p_applicantaddress.PhoneNo3
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo3"), DbType.String, paramValue)

            If p_applicantaddress.PhoneNo4 IsNot Nothing Then
                paramValue = p_applicantaddress.PhoneNo4
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo4"), DbType.String, paramValue)

            If p_applicantaddress.CreatedBy.HasValue Then
                paramValue = p_applicantaddress.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            ' Dates have no sentinel here, unlike in Update. A CreatedOn that holds DateTime's
            ' default value has HasValue True, so it is sent as that date rather than as NULL.
            If p_applicantaddress.CreatedOn.HasValue Then
                paramValue = p_applicantaddress.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If p_applicantaddress.LastModifiedBy.HasValue Then
                paramValue = p_applicantaddress.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            ' LastModifiedOn follows the same rule: only a missing value becomes NULL.
            If p_applicantaddress.LastModifiedOn.HasValue Then
                paramValue = p_applicantaddress.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            ' ExecuteScalar returns the first column of the first row, which here is the
            ' scope_identity() value. SQL Server returns that as a decimal, and CInt narrows it to
            ' Integer. If the result were DBNull, CInt would throw and the ByRef key would stay
            ' unchanged.
            Try
                ' Without a transaction, the library opens and uses a connection of its own. With
                ' one, the command runs on the transaction's connection.
                If transaction Is Nothing Then
                    ApplicantAddressId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ApplicantAddressId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception

                ' Failures propagate to the caller with their original exception type. The Finally
                ' block still runs first.
                Throw ex
            Finally
                ' Only a connection this call owns is closed. When a transaction is supplied, its
                ' connection belongs to the caller and must stay open for later commands and for
                ' the commit. The Nothing and Open checks turn the close into a no-op when the
                ' library has already released the connection.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub

#End Region

#Region "Update Method"

        ''' <summary>
        ''' These overloads all pass their arguments on to the four-argument Update below. The ones
        ''' without criteria update the single row whose ApplicantAddressId matches the object's
        ''' key.
        ''' </summary>
        Public Shared Function Update(ByVal p_applicantaddress As p_ApplicantAddress) As Integer
            Return p_ApplicantAddressDalc.Update(p_applicantaddress, Nothing, CType(Nothing, DbTransaction), String.Empty)
        End Function

        Public Shared Function Update(ByVal p_applicantaddress As p_ApplicantAddress, ByVal transaction As DbTransaction) As Integer
            Return p_ApplicantAddressDalc.Update(p_applicantaddress, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_applicantaddress As p_ApplicantAddress, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return p_ApplicantAddressDalc.Update(p_applicantaddress, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the key on the object is ignored. Every row that matches the criteria
        ''' receives the same SET values.
        ''' </summary>
        Public Shared Function Update(ByVal p_applicantaddress As p_ApplicantAddress, ByVal criteria As String) As Integer
            Return p_ApplicantAddressDalc.Update(p_applicantaddress, criteria, CType(Nothing, DbTransaction), String.Empty)
        End Function

        Public Shared Function Update(ByVal p_applicantaddress As p_ApplicantAddress, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return p_ApplicantAddressDalc.Update(p_applicantaddress, criteria, CType(Nothing, DbTransaction), connectionStringName)
        End Function

        Public Shared Function Update(ByVal p_applicantaddress As p_ApplicantAddress, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return p_ApplicantAddressDalc.Update(p_applicantaddress, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Performs a partial update: only properties that are not Nothing appear in the SET list,
        ''' so an unset property leaves its column untouched. It returns the row count from
        ''' ExecuteNonQuery. It returns 0 without touching the database when no property is set.
        ''' </summary>
        Public Shared Function Update(ByVal p_applicantaddress As p_ApplicantAddress, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            ' tempVar first collects only the SET assignments. The UPDATE prefix and the WHERE
            ' clause are added afterwards, so the emptiness check below sees only the assignments.
            Dim tempVar As New StringBuilder

            ' A comma is written only when the builder already holds something, so the list never
            ' starts with a comma. Example: with only ApplicantId and Address1 set and an @
            ' prefix, the text becomes "ApplicantId = @ApplicantId, Address1 = @Address1".
            If p_applicantaddress.ApplicantId IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("ApplicantId = {0}", db.BuildParameterName("ApplicantId"))

            End If

            If p_applicantaddress.ApplicantAddressTypeId IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("ApplicantAddressTypeId = {0}", db.BuildParameterName("ApplicantAddressTypeId"))

            End If

            If p_applicantaddress.Address1 IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("Address1 = {0}", db.BuildParameterName("Address1"))

            End If

            If p_applicantaddress.Address2 IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("Address2 = {0}", db.BuildParameterName("Address2"))

            End If

            If p_applicantaddress.Address3 IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("Address3 = {0}", db.BuildParameterName("Address3"))

            End If

            If p_applicantaddress.Address4 IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("Address4 = {0}", db.BuildParameterName("Address4"))

            End If

            If p_applicantaddress.Address5 IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("Address5 = {0}", db.BuildParameterName("Address5"))

            End If

            If p_applicantaddress.PhoneNo1 IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("PhoneNo1 = {0}", db.BuildParameterName("PhoneNo1"))

            End If

            If p_applicantaddress.PhoneNo2 IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("PhoneNo2 = {0}", db.BuildParameterName("PhoneNo2"))

            End If

            If p_applicantaddress.PhoneNo3 IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("PhoneNo3 = {0}", db.BuildParameterName("PhoneNo3"))

            End If

            If p_applicantaddress.PhoneNo4 IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("PhoneNo4 = {0}", db.BuildParameterName("PhoneNo4"))

            End If

            ' CreatedBy and CreatedOn are treated like any other column. Setting them on an object
            ' passed here rewrites the stored creation values as well.
            If p_applicantaddress.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

            End If

            If p_applicantaddress.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

            End If

            If p_applicantaddress.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

            End If

            If p_applicantaddress.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(tempVar.ToString()) Then
                    tempVar.Append(", ")
                End If
                tempVar.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

            End If


            ' No property was set, so there is no SET clause to send. Returning 0 here matches "no
            ' rows affected" and keeps an incomplete statement from reaching the database.
            If tempVar.Length = 0 Then
                Return 0
            End If

            ' Empty criteria filters by the object's key parameter. Otherwise the criteria text is
            ' appended as is. It must then be a complete condition written against the table's
            ' column names.
            If String.IsNullOrEmpty(criteria) Then
                tempVar.AppendFormat("  where  ApplicantAddressId = {0}", db.BuildParameterName("ApplicantAddressId"))
            Else
                tempVar.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is added last so that the comma logic and the length test above only ever
            ' look at the assignments.
            tempVar.Insert(0, "update p_ApplicantAddress set ")

            dbCommand = db.GetSqlStringCommand(tempVar.ToString())

            ' The parameter blocks below must use exactly the same Nothing tests as the SET-list
            ' blocks above. Otherwise a placeholder would have no parameter, or a parameter would
            ' be added with no placeholder.
            If p_applicantaddress.ApplicantId IsNot Nothing Then
                ' Int32.MinValue is a sentinel that means "write NULL": a Nullable holding it is
                ' bound as DBNull.Value. Example: ApplicantId = Int32.MinValue produces
                ' "ApplicantId = @ApplicantId" with a NULL value, which clears the column.
                If p_applicantaddress.ApplicantId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicantId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicantId"), DbType.Int32, p_applicantaddress.ApplicantId)
                End If
            End If

            If p_applicantaddress.ApplicantAddressTypeId IsNot Nothing Then
                If p_applicantaddress.ApplicantAddressTypeId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicantAddressTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicantAddressTypeId"), DbType.Int32, p_applicantaddress.ApplicantAddressTypeId)
                End If
            End If

            ' String columns have no sentinel. Nothing skips the column, and any other value, an
            ' empty string included, is written as is. Update therefore cannot set a string column
            ' to NULL.
            If p_applicantaddress.Address1 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address1"), DbType.String, p_applicantaddress.Address1)
            End If

            If p_applicantaddress.Address2 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address2"), DbType.String, p_applicantaddress.Address2)
            End If

            If p_applicantaddress.Address3 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address3"), DbType.String, p_applicantaddress.Address3)
            End If

            If p_applicantaddress.Address4 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address4"), DbType.String, p_applicantaddress.Address4)
            End If

            If p_applicantaddress.Address5 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address5"), DbType.String, p_applicantaddress.Address5)
            End If

            If p_applicantaddress.PhoneNo1 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo1"), DbType.String, p_applicantaddress.PhoneNo1)
            End If

            If p_applicantaddress.PhoneNo2 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo2"), DbType.String, p_applicantaddress.PhoneNo2)
            End If

            If p_applicantaddress.PhoneNo3 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo3"), DbType.String, p_applicantaddress.PhoneNo3)
            End If

            If p_applicantaddress.PhoneNo4 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo4"), DbType.String, p_applicantaddress.PhoneNo4)
            End If

            If p_applicantaddress.CreatedBy IsNot Nothing Then
                If p_applicantaddress.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_applicantaddress.CreatedBy)
                End If
            End If

            If p_applicantaddress.CreatedOn IsNot Nothing Then
                ' Comparing a Date with Nothing tests for DateTime.MinValue, the type's default.
                ' That value acts as the sentinel for writing NULL into the date column.
                If p_applicantaddress.CreatedOn.Value = Nothing Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_applicantaddress.CreatedOn)
                End If
            End If

            If p_applicantaddress.LastModifiedBy IsNot Nothing Then
                If p_applicantaddress.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_applicantaddress.LastModifiedBy)
                End If
            End If

            If p_applicantaddress.LastModifiedOn IsNot Nothing Then
                If p_applicantaddress.LastModifiedOn.Value = Nothing Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_applicantaddress.LastModifiedOn)
                End If
            End If


            ' The key parameter is bound only when the WHERE clause refers to it. With custom
            ' criteria, no ApplicantAddressId parameter is added.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ApplicantAddressId"), DbType.Int32, p_applicantaddress.ApplicantAddressId)
            End If


            ' ExecuteNonQuery returns the number of rows the UPDATE affected. A result of 0 can
            ' therefore mean no matching row, or, from the early exit above, no columns to set.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception

                Throw ex
            Finally
                ' Same ownership rule as in Insert: close only a connection that is not tied to
                ' the caller's transaction.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Delete Method"

        ''' <summary>
        ''' The overloads that take an object delete the one row whose ApplicantAddressId matches
        ''' it. The overloads that take criteria pass Nothing for the object.
        ''' </summary>
        Public Shared Function Delete(ByVal p_applicantaddress As p_ApplicantAddress) As Integer
            Return p_ApplicantAddressDalc.Delete(p_applicantaddress, Nothing, CType(Nothing, DbTransaction), String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_applicantaddress As p_ApplicantAddress, ByVal transaction As DbTransaction) As Integer
            Return p_ApplicantAddressDalc.Delete(p_applicantaddress, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_applicantaddress As p_ApplicantAddress, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return p_ApplicantAddressDalc.Delete(p_applicantaddress, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria text is placed after WHERE as given. Every matching row is deleted, and the
        ''' count of deleted rows is returned.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return p_ApplicantAddressDalc.Delete(Nothing, criteria, CType(Nothing, DbTransaction), String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return p_ApplicantAddressDalc.Delete(Nothing, criteria, CType(Nothing, DbTransaction), connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return p_ApplicantAddressDalc.Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Either criteria or an object carrying its key must be supplied. When criteria is empty
        ''' the key is read from the object, so a Nothing object throws at that point.
        ''' </summary>
        Public Shared Function Delete(ByVal p_applicantaddress As p_ApplicantAddress, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim tempVar As New StringBuilder
            tempVar.AppendFormat("delete from p_ApplicantAddress")
            ' The same test is made twice, once here for the SQL text and once below for the
            ' parameter. Both tests must agree.
            If String.IsNullOrEmpty(criteria) Then
                tempVar.AppendFormat(" where ApplicantAddressId =  {0}", db.BuildParameterName("ApplicantAddressId"))
            Else
                tempVar.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(tempVar.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ApplicantAddressId"), DbType.Int32, p_applicantaddress.ApplicantAddressId)
            End If

            ' Returns the number of rows deleted, which is 0 when nothing matched.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception

                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied, since a
                ' transaction's connection belongs to the caller.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Retrieve Methods"
        ''' <summary>
        ''' Runs "select * from p_ApplicantAddress", adding a WHERE clause with the criteria text
        ''' when criteria is not empty. Empty criteria returns every row. On success the result is a
        ''' new list, which is empty when nothing matches.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_ApplicantAddress)
            Dim retrieveSql As String = "select * from p_ApplicantAddress"
            If Not String.IsNullOrEmpty(criteria) Then
                retrieveSql += " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' BuildList reads the reader to the end before this method returns. This is
                ' required because the reader is closed in Finally, and the returned list must not
                ' depend on it afterwards.
                dataReader = CType(db.ExecuteReader(CommandType.Text, retrieveSql), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is also closed when BuildList throws. The IsClosed check keeps it
                ' from being closed twice.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Without criteria, this loads the whole table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of p_ApplicantAddress)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_ApplicantAddress)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' The key is formatted straight into the criteria text; for example, 42 gives
        ''' "ApplicantAddressId = 42". Returns the first matching row, or Nothing when none matches;
        ''' any further rows are ignored.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal applicantaddressid As Int32, ByVal connectionStringName As String) As p_ApplicantAddress
            Dim p_applicantaddressCollection As List(Of p_ApplicantAddress) = Retrieve(String.Format("ApplicantAddressId = {0}", applicantaddressid), connectionStringName)
            ' Retrieve returns a list rather than Nothing when no row matches, so emptiness is
            ' detected through Count.
            If p_applicantaddressCollection.Count = 0 Then Return Nothing
            Return p_applicantaddressCollection(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal applicantaddressid As Int32) As p_ApplicantAddress
            Return RetrieveByKey(applicantaddressid, String.Empty)
        End Function
#End Region

        ''' <summary>
        ''' Maps each reader row to a new p_ApplicantAddress by column name. The select * result
        ''' must contain every column read here, or the reader's indexer throws. A DBNull column
        ''' leaves the property at its default of Nothing, which Update then treats as "do not
        ''' change".
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_ApplicantAddress)
            Dim p_applicantaddressCollection As New List(Of p_ApplicantAddress)
            Dim p_applicantaddress As p_ApplicantAddress
            ' Read() advances one row at a time and returns False after the last row, so an empty
            ' result yields an empty list.
            While dataReader.Read()
                p_applicantaddress = New p_ApplicantAddress()
                ' CInt, CStr and CDate need stored values that convert to Integer, String and
                ' Date. Each is applied only after the IsDBNull test has passed.
                If Not IsDBNull(dataReader("ApplicantAddressId")) Then p_applicantaddress.ApplicantAddressId = CInt(dataReader("ApplicantAddressId"))
                If Not IsDBNull(dataReader("ApplicantId")) Then p_applicantaddress.ApplicantId = CInt(dataReader("ApplicantId"))
                If Not IsDBNull(dataReader("ApplicantAddressTypeId")) Then p_applicantaddress.ApplicantAddressTypeId = CInt(dataReader("ApplicantAddressTypeId"))
                If Not IsDBNull(dataReader("Address1")) Then p_applicantaddress.Address1 = CStr(dataReader("Address1"))
                If Not IsDBNull(dataReader("Address2")) Then p_applicantaddress.Address2 = CStr(dataReader("Address2"))
                If Not IsDBNull(dataReader("Address3")) Then p_applicantaddress.Address3 = CStr(dataReader("Address3"))
                If Not IsDBNull(dataReader("Address4")) Then p_applicantaddress.Address4 = CStr(dataReader("Address4"))
                If Not IsDBNull(dataReader("Address5")) Then p_applicantaddress.Address5 = CStr(dataReader("Address5"))
                If Not IsDBNull(dataReader("PhoneNo1")) Then p_applicantaddress.PhoneNo1 = CStr(dataReader("PhoneNo1"))
                If Not IsDBNull(dataReader("PhoneNo2")) Then p_applicantaddress.PhoneNo2 = CStr(dataReader("PhoneNo2"))
                If Not IsDBNull(dataReader("PhoneNo3")) Then p_applicantaddress.PhoneNo3 = CStr(dataReader("PhoneNo3"))
                If Not IsDBNull(dataReader("PhoneNo4")) Then p_applicantaddress.PhoneNo4 = CStr(dataReader("PhoneNo4"))
                If Not IsDBNull(dataReader("CreatedBy")) Then p_applicantaddress.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then p_applicantaddress.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then p_applicantaddress.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then p_applicantaddress.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                ' Each row gets a fresh object, so the entries in the list never share state.
                p_applicantaddressCollection.Add(p_applicantaddress)
            End While
            Return p_applicantaddressCollection
        End Function

#Region "ToDataTable"
        ''' <summary>
        ''' Builds objects from a DataTable by matching each public property to the column with the
        ''' same name. An empty table returns Nothing rather than an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_ApplicantAddress)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim p_applicantaddressList As New List(Of p_ApplicantAddress)()
            ' This first instance only supplies the type for GetProperties. A new instance
            ' replaces it for every row.
            Dim p_applicantaddress As New p_ApplicantAddress()
            Dim fieldNames() As Reflection.PropertyInfo
            fieldNames = p_applicantaddress.GetType().GetProperties()
            Dim dr As DataRow
            For Each dr In dt.Rows
                p_applicantaddress = New p_ApplicantAddress()
                Dim fieldName As PropertyInfo
                ' Every property needs a column of the same name in the table, or the row indexer
                ' throws. The column value must also fit the property's type for SetValue to
                ' accept it.
                For Each fieldName In fieldNames
                    ' DBNull cannot be stored in a .NET property, so it becomes Nothing. For a
                    ' Nullable property, that means no value.
                    If dr(fieldName.Name) Is DBNull.Value Then
                        fieldName.SetValue(p_applicantaddress, Nothing, Nothing)
                    Else
                        fieldName.SetValue(p_applicantaddress, dr(fieldName.Name), Nothing)
                    End If

                Next
                p_applicantaddressList.Add(p_applicantaddress)
            Next
            p_applicantaddress = Nothing
            fieldNames = Nothing
            Return p_applicantaddressList
        End Function

        ''' <summary>
        ''' Does the reverse of ToListOfObjects: one column per public property of the first item,
        ''' and one row per item. An empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_applicantaddressList As List(Of p_ApplicantAddress)) As DataTable
            If p_applicantaddressList.Count = 0 Then
                Return Nothing
            End If
            Dim fieldNames() As Reflection.PropertyInfo
            ' Properties are read from the first item's runtime type and reused for every item, so
            ' every item is read as that type.
            fieldNames = p_applicantaddressList(0).GetType().GetProperties()
            Dim dt As New DataTable()
            For Each fieldName As Reflection.PropertyInfo In fieldNames
                ' DataColumn does not accept Nullable types, so for a generic property the
                ' underlying type name is cut out of the type's text. Example:
                ' "System.Nullable`1[System.Int32]" becomes "[System.Int32]" from the first "["
                ' onward, then "System.Int32" once the brackets are removed. GetType is called
                ' with throwOnError False and ignoreCase True.
                If fieldName.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(fieldName.Name, System.Type.GetType(fieldName.PropertyType.ToString().Substring(fieldName.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(fieldName.Name, fieldName.PropertyType))
                End If
            Next

            For Each p_applicantaddress As p_ApplicantAddress In p_applicantaddressList
                Dim dr As DataRow
                dr = dt.NewRow()
                For Each fieldName As PropertyInfo In fieldNames
                    ' A property holding Nothing is written as DBNull.Value, which is how a
                    ' DataTable represents a missing value.
                    If fieldName.GetValue(p_applicantaddress, Nothing) Is Nothing Then
                        dr(fieldName.Name) = DBNull.Value
                    Else
                        dr(fieldName.Name) = fieldName.GetValue(p_applicantaddress, Nothing)
                    End If
                Next
                ' NewRow only creates a row shaped like the table. The row joins the table when
                ' Rows.Add runs.
                dt.Rows.Add(dr)
            Next
            fieldNames = Nothing
            Return dt
        End Function


#End Region
    End Class
End Namespace
