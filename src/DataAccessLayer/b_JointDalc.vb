#Region " Imports "

Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Data access class for "b_Joint" database table.
    ''' </summary>
    Public Class b_JointDalc

#Region " Insert Method(s) "

        ''' <summary>
        ''' Inserts a record into the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of <see cref="b_Joint"/> class.</param>
        Public Overloads Shared Sub Insert(ByVal b_joint As b_Joint)
            ' Call the overload.
            Insert(b_joint, Nothing, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a record into the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of <see cref="b_Joint"/> class.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        Public Overloads Shared Sub Insert(ByVal b_joint As b_Joint, ByVal connectionStringName As String)
            ' Call the overload.
            Insert(b_joint, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a record into the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of <see cref="b_Joint"/> class.</param>
        ''' <param name="JointId">OUT: Value of JointId.</param>
        Public Overloads Shared Sub Insert(ByVal b_joint As b_Joint, ByRef JointId As Integer)
            ' Call the overload.
            Insert(b_joint, Nothing, String.Empty, JointId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of <see cref="b_Joint"/> class.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <param name="JointId">OUT: Value of JointId.</param>
        Public Overloads Shared Sub Insert(ByVal b_joint As b_Joint, ByVal connectionStringName As String, ByRef JointId As Integer)
            ' Call the overload.
            Insert(b_joint, Nothing, connectionStringName, JointId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of <see cref="b_Joint"/> class.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="JointId">OUT: Value of JointId.</param>
        Public Overloads Shared Sub Insert(ByVal b_joint As b_Joint, ByVal transaction As System.Data.Common.DbTransaction, ByRef JointId As Integer)
            ' Call the overload.
            Insert(b_joint, transaction, String.Empty, JointId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of <see cref="b_Joint"/> class.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        Public Overloads Shared Sub Insert(ByVal b_joint As b_Joint, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            ' VB turns Nothing into 0 for an Integer. This variable only gives the full overload a
            ' ByRef target to write the new identity into, and the value is dropped when this
            ' method returns.
            Dim nullRef As Integer = Nothing
            ' Call the overload.
            Insert(b_joint, transaction, connectionStringName, nullRef)
        End Sub

        ''' <summary>
        ''' Inserts a record into the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of <see cref="b_Joint"/> class.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Overloads Shared Sub Insert(ByVal b_joint As b_Joint, ByVal transaction As System.Data.Common.DbTransaction)
            ' Call the overload.
            Dim nullRef As Integer = Nothing
            ' Same ByRef target as in the overload above; the new JointId is written here and then
            ' discarded.
            Insert(b_joint, transaction, String.Empty, nullRef)
        End Sub

        ''' <summary>
        ''' Inserts a record into the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of <see cref="b_Joint"/> class.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <param name="JointId">OUT: Value of JointId.</param>
        Public Overloads Shared Sub Insert(ByVal b_joint As b_Joint, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef JointId As Integer)
            ' Get the database object.
            Dim db As Database

            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so every
            ' overload that passes String.Empty uses that database.
            If String.IsNullOrEmpty(connectionStringName) Then
                ' Get the database object, using the default database defined in configuration file.
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Get the database object, using the given database defined in configuration file.
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create the SqlStringBuilder object
            Dim sqlCommand As New System.Text.StringBuilder

            ' Add the table and field values...
            sqlCommand.Append("insert into b_Joint(")

            ' Append database columns.
            sqlCommand.Append("[AccountId], [Name1], [Name2], [Name3], [AddressId], [ValidSignature], [ValidatingAuthority], [AmountRange], [Designation], [OccupationCode], [Pan], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

            ' The column list above and the placeholder list below are matched by position. The
            ' fifteen names must stay in the same order in both, and a column added to one must be
            ' added to the other. JointId is not inserted; its value comes back from
            ' scope_identity() below.
            sqlCommand.Append(") values( ")

            ' Append parameters.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name1"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name2"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name3"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AddressId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ValidSignature"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ValidatingAuthority"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AmountRange"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Designation"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OccupationCode"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Pan"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

            ' After the closing parenthesis the batch also runs select scope_identity().
            ' ExecuteScalar therefore returns the identity value that this insert created in the
            ' current scope, not one that a trigger created on another table.
            sqlCommand.Append(")")

            ' This should return the newly added identity value.
            sqlCommand.Append(" select scope_identity()")

            ' Create the Sql command object.
            Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Add parameters.
            Dim dbValue As Object

            ' Insert writes every column, and a property that is Nothing becomes NULL. Unlike
            ' Update, Int32.MinValue and Decimal.MinValue are not NULL markers here; they are sent
            ' as ordinary values. DateTime.MinValue is sent as NULL.
            If (Not b_joint.AccountId Is Nothing) Then
                dbValue = b_joint.AccountId
            Else
                dbValue = DBNull.Value
            End If

            ' The parameter name comes from the same BuildParameterName call as its placeholder,
            ' so the two always agree. The DbType given here must fit the column.
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, dbValue)

            If (Not b_joint.Name1 Is Nothing) Then
                dbValue = b_joint.Name1
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Name1"), DbType.String, dbValue)

            If (Not b_joint.Name2 Is Nothing) Then
                dbValue = b_joint.Name2
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Name2"), DbType.String, dbValue)

            If (Not b_joint.Name3 Is Nothing) Then
                dbValue = b_joint.Name3
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Name3"), DbType.String, dbValue)

            If (Not b_joint.AddressId Is Nothing) Then
                dbValue = b_joint.AddressId
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, dbValue)

            If (Not b_joint.ValidSignature Is Nothing) Then
                dbValue = b_joint.ValidSignature
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ValidSignature"), DbType.Boolean, dbValue)

            If (Not b_joint.ValidatingAuthority Is Nothing) Then
                dbValue = b_joint.ValidatingAuthority
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ValidatingAuthority"), DbType.String, dbValue)

            If (Not b_joint.AmountRange Is Nothing) Then
                dbValue = b_joint.AmountRange
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("AmountRange"), DbType.Decimal, dbValue)

            If (Not b_joint.Designation Is Nothing) Then
                dbValue = b_joint.Designation
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Designation"), DbType.String, dbValue)

            If (Not b_joint.OccupationCode Is Nothing) Then
                dbValue = b_joint.OccupationCode
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, dbValue)

            If (Not b_joint.Pan Is Nothing) Then
                dbValue = b_joint.Pan
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Pan"), DbType.String, dbValue)

            If (Not b_joint.CreatedBy Is Nothing) Then
                dbValue = b_joint.CreatedBy
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbValue)

            If (Not b_joint.CreatedOn Is Nothing AndAlso b_joint.CreatedOn.Value <> DateTime.MinValue) Then
                dbValue = b_joint.CreatedOn
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbValue)

            If (Not b_joint.LastModifiedBy Is Nothing) Then
                dbValue = b_joint.LastModifiedBy
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbValue)

            If (Not b_joint.LastModifiedOn Is Nothing AndAlso b_joint.LastModifiedOn.Value <> DateTime.MinValue) Then
                dbValue = b_joint.LastModifiedOn
            Else
                dbValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbValue)


            ' Execute the query.
            Try
                ' Both branches hand the new identity back through the ByRef JointId.
                If transaction Is Nothing Then
                    ' scope_identity() returns a decimal, which CInt converts to Integer. Without
                    ' a transaction, ExecuteScalar opens and closes a connection of its own.
                    JointId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ' With a transaction, the command runs on that transaction's connection, so
                    ' the transaction must belong to a connection to the same database as db.
                    JointId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is left alone when a transaction was passed. The caller owns that
                ' connection and still needs it open to commit, roll back or run more commands.
                If transaction Is Nothing Then
                    ' Only a connection that is set and still open is closed; without a
                    ' transaction, the library may already have left it Nothing or closed.
                    If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region " Update Method(s) "

        ''' <summary>
        ''' Updates a record in the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Update(ByVal b_joint As b_Joint) As Integer
            ' Call the overload.
            Return Update(b_joint, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Update(ByVal b_joint As b_Joint, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Call the overload.
            Return Update(b_joint, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Update(ByVal b_joint As b_Joint, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Call the overload.
            Return Update(b_joint, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' Updates a record in the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class.</param>
        ''' <param name="criteria">A valid SQL expression to limit the records that need to be updated.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Update(ByVal b_joint As b_Joint, ByVal criteria As String) As Integer
            ' Call the overload.
            Return Update(b_joint, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class.</param>
        ''' <param name="criteria">A valid SQL expression to limit the records that need to be updated.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Update(ByVal b_joint As b_Joint, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Call the overload.
            Return Update(b_joint, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class.</param>
        ''' <param name="criteria">A valid SQL expression to limit the records that need to be updated.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Update(ByVal b_joint As b_Joint, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Call the overload.
            Return Update(b_joint, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class.</param>
        ''' <param name="criteria">A valid SQL expression to limit the records that need to be updated.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Update(ByVal b_joint As b_Joint, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Get the database object.
            Dim db As Database

            ' Same default-connection rule as in Insert.
            If String.IsNullOrEmpty(connectionStringName) Then
                ' Get the database object, using the default database defined in configuration file.
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Get the database object, using the given database defined in configuration file.
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create the SqlStringBuilder object
            Dim sqlCommand As New System.Text.StringBuilder

            ' Append database columns.

            If (Not b_joint.AccountId Is Nothing) Then
                ' The builder is empty only before the first assignment, so the separator goes
                ' between items and never in front of the first. The "update b_Joint set " prefix
                ' is inserted at position 0 only after the where clause is added, which is why it
                ' is not here yet.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                ' Only properties that are not Nothing become SET items, so a Nothing property
                ' leaves its column as it is. If every property is Nothing, the SET list stays
                ' empty, no statement is sent and 0 is returned.
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If (Not b_joint.Name1 Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Name1 = {0}", db.BuildParameterName("Name1"))
            End If

            If (Not b_joint.Name2 Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Name2 = {0}", db.BuildParameterName("Name2"))
            End If

            If (Not b_joint.Name3 Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Name3 = {0}", db.BuildParameterName("Name3"))
            End If

            If (Not b_joint.AddressId Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
            End If

            If (Not b_joint.ValidSignature Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ValidSignature = {0}", db.BuildParameterName("ValidSignature"))
            End If

            If (Not b_joint.ValidatingAuthority Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ValidatingAuthority = {0}", db.BuildParameterName("ValidatingAuthority"))
            End If

            If (Not b_joint.AmountRange Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AmountRange = {0}", db.BuildParameterName("AmountRange"))
            End If

            If (Not b_joint.Designation Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Designation = {0}", db.BuildParameterName("Designation"))
            End If

            If (Not b_joint.OccupationCode Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OccupationCode = {0}", db.BuildParameterName("OccupationCode"))
            End If

            If (Not b_joint.Pan Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Pan = {0}", db.BuildParameterName("Pan"))
            End If

            If (Not b_joint.CreatedBy Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If (Not b_joint.CreatedOn Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If (Not b_joint.LastModifiedBy Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If (Not b_joint.LastModifiedOn Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is found by b_joint.JointId. With criteria, the text is
            ' placed after where exactly as given, so it must be a complete condition without the
            ' where keyword. Every matching row then receives the same values.
            If String.IsNullOrEmpty(criteria) Then
                ' Add primary key(s) to the where clause.
                sqlCommand.AppendFormat("  where  JointId = {0}", db.BuildParameterName("JointId"))
            Else
                ' Add the user defined where clause.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If


            ' Add the table and field values...
            sqlCommand.Insert(0, "update b_Joint set ")

            ' Create the Sql command object.
            Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Add parameters.

            If (Not b_joint.AccountId Is Nothing) Then
                ' Each column has three states: Nothing leaves the column unchanged,
                ' Int32.MinValue writes NULL, and any other value is written. Decimal.MinValue
                ' plays the same part for AmountRange, and DateTime.MinValue does so for CreatedOn
                ' and LastModifiedOn.
                If b_joint.AccountId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, b_joint.AccountId)
                End If
            End If

            ' Each parameter is added under the same Not Nothing test as its SET item above, so
            ' every placeholder gets exactly one parameter. The two tests must change together.
            ' String columns have no NULL marker: an empty string is written as an empty string,
            ' so Update cannot set such a column to NULL.
            If (Not b_joint.Name1 Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name1"), DbType.String, b_joint.Name1)
            End If

            If (Not b_joint.Name2 Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name2"), DbType.String, b_joint.Name2)
            End If

            If (Not b_joint.Name3 Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name3"), DbType.String, b_joint.Name3)
            End If

            If (Not b_joint.AddressId Is Nothing) Then
                If b_joint.AddressId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, b_joint.AddressId)
                End If
            End If

            If (Not b_joint.ValidSignature Is Nothing) Then
                ' ValidSignature has no NULL marker either; Update can only write True or False to
                ' it.
                db.AddInParameter(dbCommand, db.BuildParameterName("ValidSignature"), DbType.Boolean, b_joint.ValidSignature)
            End If

            If (Not b_joint.ValidatingAuthority Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ValidatingAuthority"), DbType.String, b_joint.ValidatingAuthority)
            End If

            If (Not b_joint.AmountRange Is Nothing) Then
                If b_joint.AmountRange = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AmountRange"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AmountRange"), DbType.Decimal, b_joint.AmountRange)
                End If
            End If

            If (Not b_joint.Designation Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Designation"), DbType.String, b_joint.Designation)
            End If

            If (Not b_joint.OccupationCode Is Nothing) Then
                If b_joint.OccupationCode = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, b_joint.OccupationCode)
                End If
            End If

            If (Not b_joint.Pan Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Pan"), DbType.String, b_joint.Pan)
            End If

            If (Not b_joint.CreatedBy Is Nothing) Then
                If b_joint.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_joint.CreatedBy)
                End If
            End If

            If (Not b_joint.CreatedOn Is Nothing) Then
                If b_joint.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_joint.CreatedOn)
                End If
            End If

            If (Not b_joint.LastModifiedBy Is Nothing) Then
                If b_joint.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_joint.LastModifiedBy)
                End If
            End If

            If (Not b_joint.LastModifiedOn Is Nothing) Then
                If b_joint.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_joint.LastModifiedOn)
                End If
            End If

            ' Add primary key(s) to the where clause.
            If String.IsNullOrEmpty(criteria) Then
                ' JointId is bound only when the key clause was built; with criteria there is no
                ' JointId placeholder to fill. JointId never appears in the SET list, so Update
                ' does not change the key.
                db.AddInParameter(dbCommand, db.BuildParameterName("JointId"), DbType.Int32, b_joint.JointId)
            End If


            ' Execute the query.
            Try
                If transaction Is Nothing Then
                    ' The count is 0 when no row has the given JointId or matches the criteria;
                    ' that case raises no exception.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Same ownership rule as in Insert: a caller's transaction keeps its connection
                ' open.
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region " Delete Method(s) "

        ''' <summary>
        ''' Deletes a record from the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class containing the record to be deleted.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal b_joint As b_Joint) As Integer
            ' Call the overload.
            Return Delete(b_joint, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class containing the record to be deleted.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal b_joint As b_Joint, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Call the overload.
            Return Delete(b_joint, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class containing the record to be deleted.</param>
        ''' <param name="transaction">An instance of System.Data.Common.DbTransaction class to be used for database update.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal b_joint As b_Joint, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Call the overload.
            Return Delete(b_joint, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes record(s) from the "b_Joint" table.
        ''' </summary>
        ''' <param name="criteria">A valid SQL expression to limit the records that need to be deleted.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            ' Call the overload.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes record(s) from the "b_Joint" table.
        ''' </summary>
        ''' <param name="criteria">A valid SQL expression to limit the records that need to be deleted.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Call the overload.
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes record(s) from the "b_Joint" table.
        ''' </summary>
        ''' <param name="criteria">A valid SQL expression to limit the records that need to be deleted.</param>
        ''' <param name="transaction">An instance of System.Data.Common.DbTransaction class to be used for database update.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Call the overload.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Deletes record(s) from the "b_Joint" table.
        ''' </summary>
        ''' <param name="b_joint">An instance of b_Joint class containing the record to be deleted.</param>
        ''' <param name="criteria">A valid SQL expression to limit the records that need to be deleted.</param>
        ''' <param name="transaction">An instance of System.Data.Common.DbTransaction class to be used for database update.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal b_joint As b_Joint, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Get the database object.
            Dim db As Database

            ' Same default-connection rule as in Insert.
            If String.IsNullOrEmpty(connectionStringName) Then
                ' Get the database object, using the default database defined in configuration file.
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Get the database object, using the given database defined in configuration file.
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create the SqlStringBuilder object
            Dim sqlCommand As New System.Text.StringBuilder()

            ' Add the table and field values...
            sqlCommand.AppendFormat("delete from b_Joint", New Object(-1) {})

            ' The criteria-only overloads pass Nothing for b_joint, so they need a non-empty
            ' criteria. An empty one takes the key branch, and reading b_joint.JointId then throws
            ' NullReferenceException. A non-empty criteria removes every row it matches.
            If String.IsNullOrEmpty(criteria) Then
                ' Add primary key(s) to the where clause.
                sqlCommand.AppendFormat(" where JointId =  {0}", db.BuildParameterName("JointId"))
            Else
                ' Add the user defined where clause.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' Create the Sql command object.
            Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Add primary key(s) to the where clause.
            If String.IsNullOrEmpty(criteria) Then
                ' Bound only with the key clause, to fill the single placeholder built above.
                db.AddInParameter(dbCommand, db.BuildParameterName("JointId"), DbType.Int32, b_joint.JointId)
            End If

            ' Execute the query.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when no transaction was given.
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region " Retrieve Method(s) "

        ''' <summary>
        ''' Performs a select statement on the "b_Joint" table.
        ''' </summary>
        ''' <param name="criteria">Any valid SQL where expression without the where keyword.</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <returns>A generic list of b_Joint objects.</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Joint)
            ' Build the sql statement.
            Dim sqlStatement As String = "select * from b_Joint"

            ' Add the criteria.
            If Not String.IsNullOrEmpty(criteria) Then
                ' The criteria is joined as written after " where ", so it must not start with
                ' where itself. An empty or Nothing criteria returns the whole table.
                sqlStatement = sqlStatement & " where " & criteria
            End If

            ' Get the database object.
            Dim db As Database

            ' Same default-connection rule as in Insert.
            If String.IsNullOrEmpty(connectionStringName) Then
                ' Get the database object, using the default database defined in configuration file.
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Get the database object, using the given database defined in configuration file.
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' By default, set the DataReader to null.
            Dim dataReader As System.Data.Common.DbDataReader = Nothing

            ' Execute the query.
            Try
                ' The reader keeps its connection open until the Finally block closes it, so the
                ' whole list is built before that happens.
                dataReader = db.ExecuteReader(CommandType.Text, sqlStatement)
                ' Returns an empty list, not Nothing, when no row matches.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Close the reader.
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    ' Closing the reader also releases the connection the library opened for it.
                    ' This step is skipped when ExecuteReader failed and left the reader Nothing.
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Performs a select statement on the "b_Joint" table.
        ''' </summary>
        ''' <returns>A generic list of b_Joint objects.</returns>
        Public Overloads Shared Function Retrieve() As List(Of b_Joint)
            ' Call the overload.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Performs a select statement on the "b_Joint" table.
        ''' </summary>
        ''' <param name="criteria">Any valid SQL where expression without the where keyword.</param>
        ''' <returns>A generic list of b_Joint objects.</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_Joint)
            ' Call the overload.
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieve a single object of b_Joint...
        ''' </summary>
        ''' <param name="jointid">Member of jointid</param>
        ''' <param name="connectionStringName">Name of the connection string in the configuration file from where database settings are to be read.</param>
        ''' <returns>An object of b_Joint</returns>
        Public Overloads Shared Function RetrieveByKey(ByVal jointid As Integer, ByVal connectionStringName As String) As b_Joint
            ' Call the overload.
            Dim b_jointList As List(Of b_Joint) = Retrieve(String.Format("JointId = {0}", jointid), connectionStringName)

            ' No match gives Nothing rather than an exception; callers must test for it.
            If b_jointList.Count = 0 Then
                Return Nothing
            End If

            ' JointId is the key used by Update and Delete, so at most one row is expected, and
            ' the first is returned.
            Return b_jointList(0)
        End Function

        ''' <summary>
        ''' Retrieve a single object of b_Joint...
        ''' </summary>
        ''' <param name="jointid">Member of jointid</param>
        ''' <returns>An object of b_Joint</returns>
        Public Overloads Shared Function RetrieveByKey(ByVal jointid As Integer) As b_Joint
            ' Call the overload.
            Return RetrieveByKey(jointid, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a list of <see cref="b_Joint"/> from the supplied <see cref="System.Data.IDataReader"/>.
        ''' </summary>
        Private Overloads Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of b_Joint)
            ' Create the list of b_Joint.
            Dim entityList As New List(Of b_Joint)
            ' One variable is reused, but a new b_Joint is created for each row, so list items
            ' never share an instance.
            Dim entity As b_Joint

            ' Columns are read by name, so the query must return every one of these names; a
            ' missing one makes Item throw IndexOutOfRangeException. A NULL column is skipped, and
            ' the property keeps the value a new b_Joint starts with.
            While dataReader.Read()
                ' Create a new instance of b_Joint class.
                entity = New b_Joint()

                ' Assign values.

                If Not Convert.IsDBNull(dataReader.Item("JointId")) Then
                    entity.JointId = CInt(dataReader.Item("JointId"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("AccountId")) Then
                    entity.AccountId = CInt(dataReader.Item("AccountId"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("Name1")) Then
                    entity.Name1 = CStr(dataReader.Item("Name1"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("Name2")) Then
                    entity.Name2 = CStr(dataReader.Item("Name2"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("Name3")) Then
                    entity.Name3 = CStr(dataReader.Item("Name3"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("AddressId")) Then
                    entity.AddressId = CInt(dataReader.Item("AddressId"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("ValidSignature")) Then
                    entity.ValidSignature = CBool(dataReader.Item("ValidSignature"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("ValidatingAuthority")) Then
                    entity.ValidatingAuthority = CStr(dataReader.Item("ValidatingAuthority"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("AmountRange")) Then
                    ' CDec, CInt, CBool and CDate convert the value as read. A column whose type
                    ' cannot convert throws InvalidCastException, and the whole call fails.
                    entity.AmountRange = CDec(dataReader.Item("AmountRange"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("Designation")) Then
                    entity.Designation = CStr(dataReader.Item("Designation"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("OccupationCode")) Then
                    entity.OccupationCode = CInt(dataReader.Item("OccupationCode"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("Pan")) Then
                    entity.Pan = CStr(dataReader.Item("Pan"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("CreatedBy")) Then
                    entity.CreatedBy = CInt(dataReader.Item("CreatedBy"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("CreatedOn")) Then
                    entity.CreatedOn = CDate(dataReader.Item("CreatedOn"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("LastModifiedBy")) Then
                    entity.LastModifiedBy = CInt(dataReader.Item("LastModifiedBy"))
                End If
                If Not Convert.IsDBNull(dataReader.Item("LastModifiedOn")) Then
                    entity.LastModifiedOn = CDate(dataReader.Item("LastModifiedOn"))
                End If

                ' Add to entityList.
                entityList.Add(entity)
            End While

            ' Return the  generic List.
            Return entityList
        End Function

#End Region

#Region " To Business Entity List "

        ''' <summary>
        ''' Converts a <see cref="DataTable"/> to a list of <see cref="b_Joint"/>.
        ''' </summary>
        ''' <param name="dt">The <see cref="DataTable"/> to be converted.</param>
        ''' <returns>A generic list of <see cref="List(Of b_Joint)"/>.</returns>
        Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Joint)
            ' Check the row count.
            If dt.Rows.Count = 0 Then
                ' An empty table gives Nothing, not an empty list as Retrieve does, so callers
                ' must test for it. A Nothing table throws NullReferenceException on Rows.
                Return Nothing
            End If

            ' Get a generic list.
            Dim entities = New List(Of b_Joint)()

            ' Create a object reference.
            Dim entity As b_Joint

            ' Declare temporary variables.
            Dim row As DataRow
            ' The properties are read once, before the loop, and reused for every row.
            Dim rowIndex As Integer
            Dim props As PropertyInfo()

            ' Create a generic object.
            entity = New b_Joint()

            ' Get the properties of this type.
            props = entity.GetType().GetProperties()

            ' Loop through the rows.
            For rowIndex = 0 To dt.Rows.Count - 1
                ' Get the row.
                row = dt.Rows(rowIndex)

                ' Create a new instance of b_Joint class.
                entity = New b_Joint()

                ' Go through the properties.
                For Each info As PropertyInfo In props
                    ' Set the property value.
                    If row(info.Name) Is DBNull.Value Then
                        ' Every public property of b_Joint needs a column of the same name in dt;
                        ' a missing column makes row(info.Name) throw ArgumentException. A DBNull
                        ' cell becomes Nothing on the property.
                        info.SetValue(entity, Nothing, Nothing)
                    Else
                        ' The cell is assigned without conversion, so its type must fit the
                        ' property, or SetValue throws ArgumentException. A boxed Integer fits an
                        ' Integer? property, which lets tables made by ToDataTable convert back.
                        info.SetValue(entity, row(info.Name), Nothing)
                    End If
                Next

                ' Add the object.
                entities.Add(entity)
            Next

            ' Clearing these locals does not affect the returned list.
            entity = Nothing
            props = Nothing

            ' Return the generic list.
            Return entities
        End Function

#End Region

#Region " To DataTable "

        ''' <summary>
        ''' Converts the <see cref="List(Of b_Joint)"/> to a <see cref="DataTable"/>.
        ''' </summary>
        ''' <param name="b_jointList">The <see cref="List(Of b_Joint)"/> to be converted.</param>
        Public Overloads Shared Function ToDataTable(ByVal b_jointList As List(Of b_Joint)) As DataTable
            ' Make sure the b_jointList contains members.
            If b_jointList.Count = 0 Then
                ' An empty list gives Nothing, not an empty table. A Nothing list throws
                ' NullReferenceException on Count.
                Return Nothing
            End If

            ' Create a object of member.
            Dim entity As b_Joint

            ' Get the properties.
            Dim props = b_jointList(0).GetType().GetProperties()

            ' Create a new instance of DataTable.
            Dim dt As New DataTable()

            ' Generate the columns.
            For Each info As PropertyInfo In props
                ' DataColumn cannot take a Nullable type, so the inner type is taken from the
                ' type's name. For example, Nullable(Of Integer) prints as
                ' "System.Nullable`1[System.Int32]". The text from "[" onward is "[System.Int32]",
                ' and removing both brackets leaves "System.Int32". With throwOnError False and
                ' ignoreCase True, Type.GetType returns Nothing for a name it cannot resolve, and
                ' the DataColumn constructor then rejects it. Without an assembly-qualified name,
                ' only types in mscorlib or this assembly resolve.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types such as String are used as they are. Column order
                    ' follows GetProperties, which does not promise a fixed order.
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
            Next

            ' Temporary variables.
            Dim row As DataRow
            Dim rowIndex As Integer = 0

            ' Generate data.
            For rowIndex = 0 To b_jointList.Count - 1
                ' Get the object.
                entity = b_jointList(rowIndex)

                ' Create a row.
                row = dt.NewRow()

                ' Assign properties.
                For Each info As PropertyInfo In props
                    ' Set the value.
                    If info.GetValue(entity, Nothing) Is Nothing Then
                        ' A Nullable property without a value reads as Nothing and is stored as
                        ' DBNull.
                        row(info.Name) = DBNull.Value
                    Else
                        row(info.Name) = info.GetValue(entity, Nothing)
                    End If
                Next

                ' Add the row.
                dt.Rows.Add(row)
            Next

            row = Nothing
            props = Nothing

            ' Column names equal the property names, so the table can be passed back to
            ' ToListOfObjects.
            Return dt
        End Function


#End Region

    End Class

End Namespace
