Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Data.Common
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports System.Reflection

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data-access helpers for the oss_alm_SubGroupColumn table. Each operation builds SQL
    ''' text, binds Enterprise Library parameters, and runs either on its own connection or inside a
    ''' caller's DbTransaction. The short Insert, Update, Delete and Retrieve overloads only fill in
    ''' defaults and forward to one full overload per operation. An empty connection string name
    ''' means the name from ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Class oss_alm_SubGroupColumnDalc
#Region "Insert"
        Public Shared Sub Insert(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn)
            ' Passing Nothing for the ByRef id makes VB pass a temporary variable, so the new
            ' identity is read from the database but not returned to this caller.
            Insert(oss_alm_subgroupcolumn, Nothing, String.Empty, Nothing)
        End Sub

        Public Shared Sub Insert(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal connectionStringName As String)
            Insert(oss_alm_subgroupcolumn, Nothing, connectionStringName, Nothing)
        End Sub

        Public Shared Sub Insert(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByRef SubGroupColumnId As Integer)
            Insert(oss_alm_subgroupcolumn, Nothing, String.Empty, SubGroupColumnId)
        End Sub

        Public Shared Sub Insert(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal connectionStringName As String, ByRef SubGroupColumnId As Integer)
            Insert(oss_alm_subgroupcolumn, Nothing, connectionStringName, SubGroupColumnId)
        End Sub

        ''' <summary>
        ''' This overload creates the Database from the default connection string name, while the
        ''' command itself runs on the transaction's connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal transaction As DbTransaction, ByRef SubGroupColumnId As Integer)
            Insert(oss_alm_subgroupcolumn, transaction, String.Empty, SubGroupColumnId)
        End Sub

        Public Shared Sub Insert(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(oss_alm_subgroupcolumn, transaction, connectionStringName, Nothing)
        End Sub

        Public Shared Sub Insert(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal transaction As DbTransaction)
            Insert(oss_alm_subgroupcolumn, transaction, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts one row from the entity's nullable properties and writes the new identity into
        ''' SubGroupColumnId. SubGroupColumnId is not in the column list; its value comes back from
        ''' the database through the trailing "select scope_identity()".
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SubGroupColumnId As Integer)
            Dim db As Database
            ' A null or empty name falls back to the configured default connection string;
            ' otherwise the named configuration entry is used.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            ' Reused holder for each parameter value in turn: either the property value or
            ' DBNull.Value.
            Dim parData As Object
            Dim sqlCmd As New System.Text.StringBuilder

            sqlCmd.Append("insert into oss_alm_SubGroupColumn(")
            sqlCmd.Append("[SubGroupId], [SubGroupColumnName], [SequenceNo], [FromPeriod], [FromUnit], [ToPeriod], [ToUnit], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCmd.Append(") values( ")

            ' BuildParameterName adds the provider's prefix, for example "@SubGroupId" on SQL
            ' Server. The same call is used again when binding, so the placeholder text and the
            ' parameter names match.
            sqlCmd.AppendFormat("{0}", db.BuildParameterName("SubGroupId"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("SubGroupColumnName"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("SequenceNo"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("FromPeriod"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("FromUnit"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("ToPeriod"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("ToUnit"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

            sqlCmd.Append(")")
            ' scope_identity() returns the identity created by this insert in the same scope.
            ' ExecuteScalar below reads it as the first column of the first row.
            sqlCmd.Append(" select scope_identity()")

            cmd = db.GetSqlStringCommand(sqlCmd.ToString())
            ' Every column always gets a parameter, so a property left as Nothing is written as
            ' SQL NULL rather than being left out of the statement.
            If oss_alm_subgroupcolumn.SubGroupId IsNot Nothing Then
                parData = oss_alm_subgroupcolumn.SubGroupId
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("SubGroupId"), DbType.Int32, parData)

            If oss_alm_subgroupcolumn.SubGroupColumnName IsNot Nothing Then
                parData = oss_alm_subgroupcolumn.SubGroupColumnName
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("SubGroupColumnName"), DbType.String, parData)

            If oss_alm_subgroupcolumn.SequenceNo IsNot Nothing Then
                parData = oss_alm_subgroupcolumn.SequenceNo
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("SequenceNo"), DbType.Int32, parData)

            If oss_alm_subgroupcolumn.FromPeriod IsNot Nothing Then
                parData = oss_alm_subgroupcolumn.FromPeriod
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FromPeriod"), DbType.Int32, parData)

            If oss_alm_subgroupcolumn.FromUnit IsNot Nothing Then
                parData = oss_alm_subgroupcolumn.FromUnit
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FromUnit"), DbType.Int32, parData)

            If oss_alm_subgroupcolumn.ToPeriod IsNot Nothing Then
                parData = oss_alm_subgroupcolumn.ToPeriod
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ToPeriod"), DbType.Int32, parData)

            If oss_alm_subgroupcolumn.ToUnit IsNot Nothing Then
                parData = oss_alm_subgroupcolumn.ToUnit
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ToUnit"), DbType.Int32, parData)

            If oss_alm_subgroupcolumn.CreatedBy IsNot Nothing Then
                parData = oss_alm_subgroupcolumn.CreatedBy
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, parData)

            ' DateTime.MinValue is treated the same as Nothing here, so an unset date holding
            ' MinValue is stored as NULL.
            If oss_alm_subgroupcolumn.CreatedOn IsNot Nothing AndAlso oss_alm_subgroupcolumn.CreatedOn.Value <> DateTime.MinValue Then
                parData = oss_alm_subgroupcolumn.CreatedOn
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, parData)

            If oss_alm_subgroupcolumn.LastModifiedBy IsNot Nothing Then
                parData = oss_alm_subgroupcolumn.LastModifiedBy
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parData)

            If oss_alm_subgroupcolumn.LastModifiedOn IsNot Nothing AndAlso oss_alm_subgroupcolumn.LastModifiedOn.Value <> DateTime.MinValue Then
                parData = oss_alm_subgroupcolumn.LastModifiedOn
            Else
                parData = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parData)



            ' Without a transaction, the Database object runs the command on a connection it
            ' manages. With a transaction, the command runs on the caller's connection and joins
            ' that transaction.
            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns scope_identity() as a decimal, and CInt narrows it to
                    ' Integer; for example, 42D becomes 42.
                    SubGroupColumnId = CInt(db.ExecuteScalar(cmd))
                Else
                    SubGroupColumnId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Only a connection this method owns is closed. A transaction's connection belongs
                ' to the caller and must stay open until the caller commits or rolls back.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update"
        ''' <summary>
        ''' Passing Nothing as criteria makes the full overload target the row whose
        ''' SubGroupColumnId equals the entity's.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn) As Integer
            Dim retVal As Integer = Update(oss_alm_subgroupcolumn, Nothing, Nothing, String.Empty)
            Return retVal
        End Function

        Public Shared Function Update(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal transaction As DbTransaction) As Integer
            Dim retVal As Integer = Update(oss_alm_subgroupcolumn, Nothing, transaction, String.Empty)
            Return retVal
        End Function

        Public Shared Function Update(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim retVal As Integer = Update(oss_alm_subgroupcolumn, Nothing, transaction, connectionStringName)
            Return retVal
        End Function

        Public Shared Function Update(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal criteria As String) As Integer
            Dim retVal As Integer = Update(oss_alm_subgroupcolumn, criteria, Nothing, String.Empty)
            Return retVal
        End Function

        Public Shared Function Update(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim retVal As Integer = Update(oss_alm_subgroupcolumn, criteria, Nothing, connectionStringName)
            Return retVal
        End Function

        Public Shared Function Update(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim retVal As Integer = Update(oss_alm_subgroupcolumn, criteria, transaction, String.Empty)
            Return retVal
        End Function

        ''' <summary>
        ''' Updates only the columns whose properties are not Nothing and returns the affected row
        ''' count from ExecuteNonQuery. A property left as Nothing keeps its stored value. To store
        ''' NULL instead, the caller sets an Integer property to Int32.MinValue or a date to
        ''' DateTime.MinValue. Without criteria the row is chosen by the entity's SubGroupColumnId;
        ''' with criteria, that text replaces the key filter.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlCmd As New System.Text.StringBuilder

            ' The SET list is built before the "update ... set" prefix is added. An empty builder
            ' therefore means no assignment has been added yet, and that test decides whether a ",
            ' " separator is needed.
            If oss_alm_subgroupcolumn.SubGroupId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("SubGroupId = {0}", db.BuildParameterName("SubGroupId"))
            End If

            If oss_alm_subgroupcolumn.SubGroupColumnName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("SubGroupColumnName = {0}", db.BuildParameterName("SubGroupColumnName"))
            End If

            If oss_alm_subgroupcolumn.SequenceNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
            End If

            If oss_alm_subgroupcolumn.FromPeriod IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("FromPeriod = {0}", db.BuildParameterName("FromPeriod"))
            End If

            If oss_alm_subgroupcolumn.FromUnit IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("FromUnit = {0}", db.BuildParameterName("FromUnit"))
            End If

            If oss_alm_subgroupcolumn.ToPeriod IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("ToPeriod = {0}", db.BuildParameterName("ToPeriod"))
            End If

            If oss_alm_subgroupcolumn.ToUnit IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("ToUnit = {0}", db.BuildParameterName("ToUnit"))
            End If

            If oss_alm_subgroupcolumn.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If oss_alm_subgroupcolumn.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If oss_alm_subgroupcolumn.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If oss_alm_subgroupcolumn.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If


            ' With no assignments there is no valid UPDATE statement, so 0 is returned without
            ' running any command.
            If sqlCmd.Length = 0 Then
                Return 0
            End If

            ' Example: with SubGroupId = 5, SequenceNo = Int32.MinValue, everything else Nothing
            ' and no criteria, the text becomes "update oss_alm_SubGroupColumn set SubGroupId =
            ' @SubGroupId, SequenceNo = @SequenceNo  where  SubGroupColumnId = @SubGroupColumnId",
            ' and SequenceNo is bound as NULL.
            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat("  where  SubGroupColumnId = {0}", db.BuildParameterName("SubGroupColumnId"))
            Else
                ' The criteria text is appended unchanged after "where", so it must be a complete
                ' SQL condition written with this table's column names and literal values.
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If

            ' Insert at position 0 prepends the statement verb only after the emptiness check
            ' above has run on the bare SET list.
            sqlCmd.Insert(0, "update oss_alm_SubGroupColumn set ")
            cmd = db.GetSqlStringCommand(sqlCmd.ToString())

            ' The binding blocks repeat the same IsNot Nothing tests as the SET list, in the same
            ' order, so each placeholder gets exactly one parameter. Changing one list without the
            ' other leaves a placeholder unbound or adds a parameter the text never uses.
            If oss_alm_subgroupcolumn.SubGroupId IsNot Nothing Then
                ' Int32.MinValue is the sentinel for "store NULL", because a Nothing property
                ' already means "leave this column unchanged".
                If oss_alm_subgroupcolumn.SubGroupId = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("SubGroupId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("SubGroupId"), DbType.Int32, oss_alm_subgroupcolumn.SubGroupId)
                End If
            End If
            ' The name has no sentinel: any string that is not Nothing, including an empty one, is
            ' written as it is.
            If oss_alm_subgroupcolumn.SubGroupColumnName IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("SubGroupColumnName"), DbType.String, oss_alm_subgroupcolumn.SubGroupColumnName)
            End If
            If oss_alm_subgroupcolumn.SequenceNo IsNot Nothing Then
                If oss_alm_subgroupcolumn.SequenceNo = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("SequenceNo"), DbType.Int32, oss_alm_subgroupcolumn.SequenceNo)
                End If
            End If
            If oss_alm_subgroupcolumn.FromPeriod IsNot Nothing Then
                If oss_alm_subgroupcolumn.FromPeriod = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("FromPeriod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("FromPeriod"), DbType.Int32, oss_alm_subgroupcolumn.FromPeriod)
                End If
            End If
            If oss_alm_subgroupcolumn.FromUnit IsNot Nothing Then
                If oss_alm_subgroupcolumn.FromUnit = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("FromUnit"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("FromUnit"), DbType.Int32, oss_alm_subgroupcolumn.FromUnit)
                End If
            End If
            If oss_alm_subgroupcolumn.ToPeriod IsNot Nothing Then
                If oss_alm_subgroupcolumn.ToPeriod = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ToPeriod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ToPeriod"), DbType.Int32, oss_alm_subgroupcolumn.ToPeriod)
                End If
            End If
            If oss_alm_subgroupcolumn.ToUnit IsNot Nothing Then
                If oss_alm_subgroupcolumn.ToUnit = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ToUnit"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ToUnit"), DbType.Int32, oss_alm_subgroupcolumn.ToUnit)
                End If
            End If
            If oss_alm_subgroupcolumn.CreatedBy IsNot Nothing Then
                If oss_alm_subgroupcolumn.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, oss_alm_subgroupcolumn.CreatedBy)
                End If
            End If
            ' DateTime.MinValue plays the same NULL-sentinel role for date columns as
            ' Int32.MinValue does for integers.
            If oss_alm_subgroupcolumn.CreatedOn IsNot Nothing Then
                If oss_alm_subgroupcolumn.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, oss_alm_subgroupcolumn.CreatedOn)
                End If
            End If
            If oss_alm_subgroupcolumn.LastModifiedBy IsNot Nothing Then
                If oss_alm_subgroupcolumn.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oss_alm_subgroupcolumn.LastModifiedBy)
                End If
            End If
            If oss_alm_subgroupcolumn.LastModifiedOn IsNot Nothing Then
                If oss_alm_subgroupcolumn.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oss_alm_subgroupcolumn.LastModifiedOn)
                End If
            End If


            ' The key parameter is bound only when the key filter was written into the where
            ' clause above; custom criteria bring their own values as literal text.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("SubGroupColumnId"), DbType.Int32, oss_alm_subgroupcolumn.SubGroupColumnId)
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
                ' Same ownership rule as in Insert: only a connection opened without a caller's
                ' transaction is closed here.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete"
        ''' <summary>
        ''' Deletes by the entity's key, since criteria is passed as Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn) As Integer
            Dim retVal As Integer = Delete(oss_alm_subgroupcolumn, Nothing, Nothing, String.Empty)
            Return retVal
        End Function

        Public Shared Function Delete(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal transaction As DbTransaction) As Integer
            Dim retVal As Integer = Delete(oss_alm_subgroupcolumn, Nothing, transaction, String.Empty)
            Return retVal
        End Function

        Public Shared Function Delete(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim retVal As Integer = Delete(oss_alm_subgroupcolumn, Nothing, transaction, connectionStringName)
            Return retVal
        End Function

        ''' <summary>
        ''' The criteria-only overloads pass Nothing for the entity, so they depend on criteria
        ''' being non-empty; with empty criteria, the full overload reads the key from that Nothing
        ''' entity.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim retVal As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return retVal
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim retVal As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return retVal
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim retVal As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return retVal
        End Function

        ''' <summary>
        ''' Deletes the rows matched either by the entity's SubGroupColumnId (when criteria is
        ''' empty) or by the raw criteria text, and returns the number of rows removed. When
        ''' criteria is empty the entity must be supplied, because its key is read to bind the
        ''' parameter.
        ''' </summary>
        Public Shared Function Delete(ByVal oss_alm_subgroupcolumn As oss_alm_SubGroupColumn, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sqlCmd As New System.Text.StringBuilder
            ' AppendFormat with no placeholders appends the text unchanged.
            sqlCmd.AppendFormat("delete from oss_alm_SubGroupColumn")

            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat(" where SubGroupColumnId =  {0}", db.BuildParameterName("SubGroupColumnId"))
            Else
                ' Raw SQL condition; for example, "SubGroupId = 7" removes every row with that
                ' SubGroupId in one statement.
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlCmd.ToString())
            ' Binding follows the same branch as the where clause, so the key parameter exists
            ' only when its placeholder does.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("SubGroupColumnId"), DbType.Int32, oss_alm_subgroupcolumn.SubGroupColumnId)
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
                ' As in Insert and Update, the caller's transaction keeps its connection; only a
                ' connection this method owns is closed.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Retrieve"
        ''' <summary>
        ''' Returns every row of the table, or only the rows matching criteria, as entities. The
        ''' criteria text is appended after " where " unchanged. Because the query is "select *",
        ''' BuildList must find each column it reads by name in the result.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of oss_alm_SubGroupColumn)
            Dim sql As String = "select * from oss_alm_SubGroupColumn"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' ExecuteReader with CommandType.Text runs the SQL string directly, with no
                ' parameters bound.
                dataReader = db.ExecuteReader(CommandType.Text, sql)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes the reader whether BuildList finished or threw; the IsClosed test avoids
                ' closing it twice.
                If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Empty strings select all rows using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of oss_alm_SubGroupColumn)
            Dim retVal As List(Of oss_alm_SubGroupColumn) = Retrieve(String.Empty, String.Empty)
            Return retVal
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of oss_alm_SubGroupColumn)
            Dim retVal As List(Of oss_alm_SubGroupColumn) = Retrieve(criteria, String.Empty)
            Return retVal
        End Function

        ''' <summary>
        ''' Looks up one row by primary key through Retrieve and returns Nothing when no row
        ''' matches. The key is an Integer, so formatting it produces only digits and an optional
        ''' minus sign, for example "SubGroupColumnId = 42".
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal subgroupcolumnid As Integer, ByVal connectionStringName As String) As oss_alm_SubGroupColumn
            Dim oss_alm_subgroupcolumnList As List(Of oss_alm_SubGroupColumn) = Retrieve(String.Format("SubGroupColumnId = {0}", subgroupcolumnid), connectionStringName)

            If oss_alm_subgroupcolumnList.Count = 0 Then
                Return Nothing
            End If

            ' Only the first row read is returned, whatever the count.
            Return oss_alm_subgroupcolumnList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal subgroupcolumnid As Integer) As oss_alm_SubGroupColumn
            Dim retVal As oss_alm_SubGroupColumn = RetrieveByKey(subgroupcolumnid, String.Empty)
            Return retVal
        End Function

        ''' <summary>
        ''' Reads the reader to its end and builds one entity per row. Every column named below must
        ''' be present in the result set, or the name indexer throws. A NULL column leaves that
        ''' property at the value a new entity starts with.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of oss_alm_SubGroupColumn)
            Dim oss_alm_subgroupcolumnList As New List(Of oss_alm_SubGroupColumn)
            Dim oss_alm_subgroupcolumn As oss_alm_SubGroupColumn
            While dataReader.Read()
                oss_alm_subgroupcolumn = New oss_alm_SubGroupColumn()
                ' IsDBNull guards each read, because CInt, CStr and CDate throw when given
                ' DBNull.Value.
                If Not IsDBNull(dataReader("SubGroupColumnId")) Then oss_alm_subgroupcolumn.SubGroupColumnId = CInt(dataReader("SubGroupColumnId"))
                If Not IsDBNull(dataReader("SubGroupId")) Then oss_alm_subgroupcolumn.SubGroupId = CInt(dataReader("SubGroupId"))
                If Not IsDBNull(dataReader("SubGroupColumnName")) Then oss_alm_subgroupcolumn.SubGroupColumnName = CStr(dataReader("SubGroupColumnName"))
                If Not IsDBNull(dataReader("SequenceNo")) Then oss_alm_subgroupcolumn.SequenceNo = CInt(dataReader("SequenceNo"))
                If Not IsDBNull(dataReader("FromPeriod")) Then oss_alm_subgroupcolumn.FromPeriod = CInt(dataReader("FromPeriod"))
                If Not IsDBNull(dataReader("FromUnit")) Then oss_alm_subgroupcolumn.FromUnit = CInt(dataReader("FromUnit"))
                If Not IsDBNull(dataReader("ToPeriod")) Then oss_alm_subgroupcolumn.ToPeriod = CInt(dataReader("ToPeriod"))
                If Not IsDBNull(dataReader("ToUnit")) Then oss_alm_subgroupcolumn.ToUnit = CInt(dataReader("ToUnit"))
                If Not IsDBNull(dataReader("CreatedBy")) Then oss_alm_subgroupcolumn.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then oss_alm_subgroupcolumn.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then oss_alm_subgroupcolumn.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then oss_alm_subgroupcolumn.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                ' Rows are added in the order the reader returns them; with no ORDER BY in
                ' Retrieve, that order comes from the database.
                oss_alm_subgroupcolumnList.Add(oss_alm_subgroupcolumn)
            End While

            Return oss_alm_subgroupcolumnList
        End Function
#End Region

#Region "Other Functions"
        ''' <summary>
        ''' Converts a DataTable into entities by matching every public property of
        ''' oss_alm_SubGroupColumn to a column of the same name. An empty table returns Nothing, not
        ''' an empty list, so callers must test for Nothing. A missing column makes the row indexer
        ''' throw. SetValue does not convert types, so a cell whose type does not fit the property
        ''' (for example Int64 for an Integer) also throws.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of oss_alm_SubGroupColumn)
            Dim retList As New List(Of oss_alm_SubGroupColumn)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim oss_alm_subgroupcolumn As New oss_alm_SubGroupColumn()
            ' The property list is read once from a sample instance and reused for every row.
            Dim props As PropertyInfo() = oss_alm_subgroupcolumn.[GetType]().GetProperties()
            For Each dr As DataRow In dt.Rows
                oss_alm_subgroupcolumn = New oss_alm_SubGroupColumn()
                For Each pi As PropertyInfo In props
                    ' DBNull is turned into Nothing, which leaves a nullable property empty.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(oss_alm_subgroupcolumn, Nothing, Nothing)
                    Else
                        pi.SetValue(oss_alm_subgroupcolumn, dr(pi.Name), Nothing)
                    End If
                Next
                retList.Add(oss_alm_subgroupcolumn)
            Next
            oss_alm_subgroupcolumn = Nothing
            props = Nothing
            Return retList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per entity, the
        ''' reverse of ToListOfObjects. An empty list returns Nothing. Column types come from the
        ''' first element's runtime type.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal oss_alm_subgroupcolumnList As List(Of oss_alm_SubGroupColumn)) As DataTable
            If oss_alm_subgroupcolumnList.Count = 0 Then
                Return Nothing
            End If
            Dim props As PropertyInfo() = oss_alm_subgroupcolumnList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim dr As DataRow
            For i As Integer = 0 To props.Length - 1
                Dim prop As PropertyInfo = props(i)
                ' Generic property types such as Nullable(Of Integer) are unwrapped to their inner
                ' type, because DataColumn does not accept Nullable types. Example: ToString gives
                ' "System.Nullable`1[System.Int32]", Substring from "[" gives "[System.Int32]",
                ' and removing the brackets leaves "System.Int32". Type.GetType is then called
                ' with throwOnError False and ignoreCase True.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.[GetType](prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next
            ' Each entity becomes one row, and rows are added in list order.
            For i As Integer = 0 To oss_alm_subgroupcolumnList.Count - 1
                Dim oss_alm_subgroupcolumn As oss_alm_SubGroupColumn = oss_alm_subgroupcolumnList(i)
                dr = dt.NewRow()
                For j As Integer = 0 To props.Length - 1
                    Dim prop As PropertyInfo = props(j)
                    ' Nothing becomes DBNull.Value, the way DataRow cells hold missing values. For
                    ' non-null properties, GetValue is called a second time to fill the cell.
                    If prop.GetValue(oss_alm_subgroupcolumn, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(oss_alm_subgroupcolumn, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            props = Nothing
            Return dt
        End Function
#End Region
    End Class
End Namespace
