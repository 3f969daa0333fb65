Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
''' <summary>
''' Maps b_AgentClientJoint objects to rows of the b_AgentClientJoint table through Enterprise
''' Library Database objects, with insert, update, delete and select, plus conversion between object
''' lists and DataTables. Every write overload hands off to one full overload. That overload picks a
''' database from a named connection string or the configured default, builds parameterized SQL
''' text, and runs it either on its own or inside a DbTransaction the caller supplies. Writes match
''' rows on AgentClientJointId unless the caller passes a raw SQL criteria string, which is placed
''' after "where". Reads run "select *" and map each row by column name in BuildList.
''' </summary>
Public Class b_AgentClientJointDalc

#Region " Insert Methods "

    ''' <summary>
    ''' This function insert a record into b_AgentClientJoint
    ''' </summary>
    Public Shared Sub Insert(ByVal b_agentclientjoint As b_AgentClientJoint)
        ' The shorter Insert overloads only fill in defaults. Nothing means no transaction,
        ' String.Empty means the configured connection string, and Nothing for the id means the
        ' identity produced by the insert is not handed back to the caller.
        Insert(b_agentclientjoint, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' This function insert a record into b_AgentClientJoint
    ''' </summary>
    Public Shared Sub Insert(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal connectionStringName As String)
        ' A non-empty connection string name sends the insert to that database instead of the
        ' default one.
        Insert(b_agentclientjoint, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' This function insert a record into b_AgentClientJoint
    ''' </summary>
    Public Shared Sub Insert(ByVal b_agentclientjoint As b_AgentClientJoint, ByRef AgentClientJointId As Integer)
        ' The caller's variable is passed on ByRef, so after the call it holds the identity value
        ' the insert produced.
        Insert(b_agentclientjoint, Nothing, String.Empty, AgentClientJointId)
    End Sub

    ''' <summary>
    ''' This function insert a record into b_AgentClientJoint
    ''' </summary>
    Public Shared Sub Insert(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal connectionStringName As String, ByRef AgentClientJointId As Integer)
        ' This combines a named connection string with getting the new identity back, and runs
        ' without a transaction.
        Insert(b_agentclientjoint, Nothing, connectionStringName, AgentClientJointId)
    End Sub

    ''' <summary>
    ''' This function insert a record into b_AgentClientJoint
    ''' </summary>
    Public Shared Sub Insert(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal transaction As DbTransaction, ByRef AgentClientJointId As Integer)
        ' With a transaction the insert joins the caller's unit of work. The caller stays
        ' responsible for committing or rolling back and for the connection.
        Insert(b_agentclientjoint, transaction, String.Empty, AgentClientJointId)
    End Sub

    ''' <summary>
    ''' This function insert a record into b_AgentClientJoint
    ''' </summary>
    Public Shared Sub Insert(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        ' The transaction and the connection string name are passed on separately, so the caller
        ' must make sure they refer to the same database.
        Insert(b_agentclientjoint, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' This function insert a record into b_AgentClientJoint
    ''' </summary>
    Public Shared Sub Insert(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal transaction As DbTransaction)
        Insert(b_agentclientjoint, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' This function insert a record into b_AgentClientJoint
    ''' </summary>
    Public Shared Sub Insert(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AgentClientJointId As Integer)
        ' An empty or Nothing connection string name selects ConfigManager.ConnectionStringName.
        ' Any other value must name an entry that DatabaseFactory.CreateDatabase can resolve.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder

        ' The column list and the placeholder list below must keep the same order and count.
        ' Adding a column means adding it here, among the placeholders and as a parameter.
        ' AgentClientJointId is left out because its value is read back through scope_identity.
        sqlCommand.Append("insert into b_AgentClientJoint(")
        sqlCommand.Append("[AgentClientId], [Name1], [Name2], [Name3], [AddressId], [ValidSignature], [ValidatingAuthority], [AmountRange], [Designation], [OccupationCode], [Pan], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's prefix, so against SQL Server "AgentClientId"
        ' becomes "@AgentClientId". The same call names the parameter later, which keeps the
        ' placeholder and the parameter matched.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AgentClientId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Name1"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Name2"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Name3"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AddressId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ValidSignature"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ValidatingAuthority"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AmountRange"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Designation"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OccupationCode"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Pan"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        ' The trailing select runs in the same batch, so ExecuteScalar returns the identity value
        ' created by this insert in the current scope.
        sqlCommand.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' One variable is reused for every parameter. Each block below sets it afresh before it is
        ' bound, so no value carries over from the previous field.
        Dim paramValue As Object

        ' A property that is Nothing is sent as DBNull.Value and stored as NULL. Unlike Update,
        ' Insert writes sentinel values such as Integer.MinValue as ordinary numbers.
        If b_agentclientjoint.AgentClientId Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.AgentClientId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AgentClientId"), DbType.Int32, paramValue)

        If b_agentclientjoint.Name1 Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.Name1
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Name1"), DbType.String, paramValue)

        If b_agentclientjoint.Name2 Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.Name2
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Name2"), DbType.String, paramValue)

        If b_agentclientjoint.Name3 Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.Name3
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Name3"), DbType.String, paramValue)

        If b_agentclientjoint.AddressId Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.AddressId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, paramValue)

        If b_agentclientjoint.ValidSignature Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.ValidSignature
        End If
        ' ValidSignature is bound as DbType.Boolean, so a non-Nothing value goes to the database
        ' as true or false.
        db.AddInParameter(cmd, db.BuildParameterName("ValidSignature"), DbType.Boolean, paramValue)

        If b_agentclientjoint.ValidatingAuthority Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.ValidatingAuthority
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ValidatingAuthority"), DbType.String, paramValue)

        If b_agentclientjoint.AmountRange Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.AmountRange
        End If
        ' AmountRange is bound as DbType.Decimal. Decimal.MinValue is written here as a real
        ' number, not as NULL.
        db.AddInParameter(cmd, db.BuildParameterName("AmountRange"), DbType.Decimal, paramValue)

        If b_agentclientjoint.Designation Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.Designation
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Designation"), DbType.String, paramValue)

        If b_agentclientjoint.OccupationCode Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.OccupationCode
        End If
        db.AddInParameter(cmd, db.BuildParameterName("OccupationCode"), DbType.Int32, paramValue)

        If b_agentclientjoint.Pan Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.Pan
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Pan"), DbType.String, paramValue)

        If b_agentclientjoint.CreatedBy Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.CreatedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        ' The two date fields are the only ones where a minimum value also counts as missing. A
        ' CreatedOn of DateTime.MinValue is stored as NULL, the same as Nothing.
        If b_agentclientjoint.CreatedOn Is Nothing OrElse b_agentclientjoint.CreatedOn.Value = DateTime.MinValue Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.CreatedOn
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If b_agentclientjoint.LastModifiedBy Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.LastModifiedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        ' LastModifiedOn follows the same rule, so an object whose dates were never assigned a
        ' real value inserts NULL for both.
        If b_agentclientjoint.LastModifiedOn Is Nothing OrElse b_agentclientjoint.LastModifiedOn.Value = DateTime.MinValue Then
            paramValue = DBNull.Value
        Else
            paramValue = b_agentclientjoint.LastModifiedOn
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


        ' ExecuteScalar returns an Object holding the identity. That value is converted implicitly
        ' to Integer when it is assigned to the ByRef id.
        Try
            If transaction Is Nothing Then
                ' Without a transaction, the Database object supplies the connection for this
                ' single command.
                AgentClientJointId = db.ExecuteScalar(cmd)
            Else
                AgentClientJointId = db.ExecuteScalar(cmd, transaction)

            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection belongs to the caller and must stay open until it commits or rolls back.
            If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods"
    ''' <summary>
    ''' This function updates a record in b_AgentClientJoint
    ''' </summary>
    Public Shared Function Update(ByVal b_agentclientjoint As b_AgentClientJoint) As Integer
        ' The Update overloads without criteria pass Nothing. This makes the full overload match
        ' on the object's AgentClientJointId, so that property must hold the key of an existing
        ' row.
        Dim rowsAffected As Integer = Update(b_agentclientjoint, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This function updates a record in b_AgentClientJoint
    ''' </summary>
    Public Shared Function Update(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer = Update(b_agentclientjoint, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This function updates a record in b_AgentClientJoint
    ''' </summary>
    Public Shared Function Update(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Update(b_agentclientjoint, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This function updates a record in b_AgentClientJoint
    ''' </summary>
    Public Shared Function Update(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal criteria As String) As Integer
        ' A criteria string replaces the key condition entirely. Every row matching it receives
        ' the same SET values, and the return value can be greater than one.
        Dim rowsAffected As Integer = Update(b_agentclientjoint, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This function updates a record in b_AgentClientJoint
    ''' </summary>
    Public Shared Function Update(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Update(b_agentclientjoint, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This function updates a record in b_AgentClientJoint
    ''' </summary>
    Public Shared Function Update(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer = Update(b_agentclientjoint, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This function updates a record in b_AgentClientJoint
    ''' </summary>
    Public Shared Function Update(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Only properties that are not Nothing take part in the update. A partly filled object
        ' therefore changes just those columns and leaves the others as they are in the row.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        ' The SET list is built first, without the "update ... set" prefix. That way an empty
        ' builder reliably means that no property was supplied.
        Dim sqlCommand As New StringBuilder

        If b_agentclientjoint.AgentClientId IsNot Nothing Then
            ' A comma goes before every assignment except the first, which is detected by the
            ' builder still being empty. With only Name1 and Pan set, the text becomes "Name1 =
            ' @Name1, Pan = @Pan".
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("AgentClientId = {0}", db.BuildParameterName("AgentClientId"))
        End If
        If b_agentclientjoint.Name1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("Name1 = {0}", db.BuildParameterName("Name1"))
        End If
        If b_agentclientjoint.Name2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("Name2 = {0}", db.BuildParameterName("Name2"))
        End If
        If b_agentclientjoint.Name3 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("Name3 = {0}", db.BuildParameterName("Name3"))
        End If
        If b_agentclientjoint.AddressId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
        End If
        If b_agentclientjoint.ValidSignature IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("ValidSignature = {0}", db.BuildParameterName("ValidSignature"))
        End If
        If b_agentclientjoint.ValidatingAuthority IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("ValidatingAuthority = {0}", db.BuildParameterName("ValidatingAuthority"))
        End If
        If b_agentclientjoint.AmountRange IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("AmountRange = {0}", db.BuildParameterName("AmountRange"))
        End If
        If b_agentclientjoint.Designation IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("Designation = {0}", db.BuildParameterName("Designation"))
        End If
        If b_agentclientjoint.OccupationCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("OccupationCode = {0}", db.BuildParameterName("OccupationCode"))
        End If
        If b_agentclientjoint.Pan IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("Pan = {0}", db.BuildParameterName("Pan"))
        End If
        If b_agentclientjoint.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        ' Unlike Insert, a date that equals Date.MinValue is still put in the SET list. The
        ' parameter block below then sends NULL for it.
        If b_agentclientjoint.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If b_agentclientjoint.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If b_agentclientjoint.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        ' With no property to set, the method returns 0 before any command is created or run. An
        ' empty object therefore does nothing and never produces a malformed statement.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' criteria is added as raw SQL text and must be a complete boolean condition over the
        ' table's columns. When it is empty, the row is matched on the object's
        ' AgentClientJointId.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  AgentClientJointId = {0}", db.BuildParameterName("AgentClientJointId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted last, at position 0. In the Name1/Pan example with no criteria,
        ' the final text is "update b_AgentClientJoint set Name1 = @Name1, Pan = @Pan  where
        ' AgentClientJointId = @AgentClientJointId".
        sqlCommand.Insert(0, "update b_AgentClientJoint set ")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under the same conditions as the SET clauses above, so each
        ' placeholder gets exactly one parameter. Changing one list without the other breaks the
        ' statement.
        If b_agentclientjoint.AgentClientId IsNot Nothing Then
            ' Integer.MinValue asks for the column to be set to NULL, because Nothing already
            ' means "leave unchanged". For example, AddressId = Integer.MinValue keeps "AddressId
            ' = @AddressId" in the SQL and binds DBNull to it.
            If b_agentclientjoint.AgentClientId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AgentClientId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AgentClientId"), DbType.Int32, b_agentclientjoint.AgentClientId)
            End If
        End If
        ' String properties have no such marker. Any string that is not Nothing, an empty one
        ' included, is written as it is.
        If b_agentclientjoint.Name1 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Name1"), DbType.String, b_agentclientjoint.Name1)
        End If
        If b_agentclientjoint.Name2 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Name2"), DbType.String, b_agentclientjoint.Name2)
        End If
        If b_agentclientjoint.Name3 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Name3"), DbType.String, b_agentclientjoint.Name3)
        End If
        If b_agentclientjoint.AddressId IsNot Nothing Then
            If b_agentclientjoint.AddressId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, b_agentclientjoint.AddressId)
            End If
        End If
        ' ValidSignature has no NULL marker either, so once it is set the update always writes
        ' true or false.
        If b_agentclientjoint.ValidSignature IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ValidSignature"), DbType.Boolean, b_agentclientjoint.ValidSignature)
        End If
        If b_agentclientjoint.ValidatingAuthority IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ValidatingAuthority"), DbType.String, b_agentclientjoint.ValidatingAuthority)
        End If
        If b_agentclientjoint.AmountRange IsNot Nothing Then
            ' Decimal.MinValue plays the same role for AmountRange, clearing the column to NULL.
            If b_agentclientjoint.AmountRange.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AmountRange"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AmountRange"), DbType.Decimal, b_agentclientjoint.AmountRange)
            End If
        End If
        If b_agentclientjoint.Designation IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Designation"), DbType.String, b_agentclientjoint.Designation)
        End If
        If b_agentclientjoint.OccupationCode IsNot Nothing Then
            If b_agentclientjoint.OccupationCode.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OccupationCode"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OccupationCode"), DbType.Int32, b_agentclientjoint.OccupationCode)
            End If
        End If
        If b_agentclientjoint.Pan IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Pan"), DbType.String, b_agentclientjoint.Pan)
        End If
        If b_agentclientjoint.CreatedBy IsNot Nothing Then
            If b_agentclientjoint.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_agentclientjoint.CreatedBy)
            End If
        End If
        If b_agentclientjoint.CreatedOn IsNot Nothing Then
            ' Date.MinValue plays the same role for the two date columns, so an update can clear
            ' CreatedOn or LastModifiedOn to NULL.
            If b_agentclientjoint.CreatedOn.Value = Date.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_agentclientjoint.CreatedOn)
            End If
        End If
        If b_agentclientjoint.LastModifiedBy IsNot Nothing Then
            If b_agentclientjoint.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_agentclientjoint.LastModifiedBy)
            End If
        End If
        If b_agentclientjoint.LastModifiedOn IsNot Nothing Then
            If b_agentclientjoint.LastModifiedOn.Value = Date.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_agentclientjoint.LastModifiedOn)
            End If
        End If
        ' The key parameter is bound only when the where clause refers to it. When criteria is
        ' given, the object's AgentClientJointId is not used at all.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("AgentClientJointId"), DbType.Int32, b_agentclientjoint.AgentClientJointId)
        End If
        Dim rowsAffected As Integer
        Try
            If transaction Is Nothing Then
                ' rowsAffected is the database's count of changed rows. A result of 0 means that
                ' no row matched the key or the criteria.
                rowsAffected = db.ExecuteNonQuery(cmd)
            Else
                rowsAffected = db.ExecuteNonQuery(cmd, transaction)

            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

        Return rowsAffected

    End Function
    ''' <summary>
    ''' This function deletes a record from b_AgentClientJoint
    ''' </summary>
    Public Shared Function Delete(ByVal b_agentclientjoint As b_AgentClientJoint) As Integer
        ' Delete overloads that take a record pass Nothing for criteria, so the row is removed by
        ' the record's AgentClientJointId.
        Dim rowsAffected As Integer = Delete(b_agentclientjoint, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function
    ''' <summary>
    ''' This function deletes a record from b_AgentClientJoint
    ''' </summary>
    Public Shared Function Delete(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer = Delete(b_agentclientjoint, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function
    ''' <summary>
    ''' This function deletes a record from b_AgentClientJoint
    ''' </summary>
    Public Shared Function Delete(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Delete(b_agentclientjoint, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function
    ''' <summary>
    ''' This function deletes a record from b_AgentClientJoint
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' Overloads that take only criteria pass Nothing for the record. The criteria must
        ' therefore be non-empty, because an empty one makes the full overload read the key from
        ' the record.
        Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This function deletes a record from b_AgentClientJoint
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function
    ''' <summary>
    ''' This function deletes a record from b_AgentClientJoint
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function
    ''' <summary>
    ''' This function deletes a record from b_AgentClientJoint
    ''' </summary>
    Public Shared Function Delete(ByVal b_agentclientjoint As b_AgentClientJoint, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Delete removes every row that matches and returns how many there were. A broad criteria
        ' string can therefore remove many rows in one call.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder
        ' A where clause is always appended: either the key condition or the caller's criteria.
        sqlCommand.AppendFormat("delete from b_AgentClientJoint")

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where AgentClientJointId =  {0}", db.BuildParameterName("AgentClientJointId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            ' The key is read from the record only in the key path. This mirrors the where clause
            ' built above, so placeholder and parameter stay paired.
            db.AddInParameter(cmd, db.BuildParameterName("AgentClientJointId"), DbType.Int32, b_agentclientjoint.AgentClientJointId)
        End If
        Dim rowsAffected As Integer
        Try

            ' As in Insert and Update, a given transaction makes the delete part of the caller's
            ' work. The closing rule in Finally then leaves that connection open.
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(cmd)
            Else
                rowsAffected = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

        Return rowsAffected
    End Function
#End Region

#Region " Select Methods "
    ''' <summary>
    ''' Retrieve takes no transaction parameter, so it never runs inside a caller's transaction. A
    ''' name given in connectionStringName selects the database, and an empty one uses the
    ''' configured default.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_AgentClientJoint)
        Dim strSQL As String = "select * from b_AgentClientJoint"

        If Not String.IsNullOrEmpty(criteria) Then
            ' criteria is appended raw after " where ". Empty criteria returns every row of the
            ' table.
            strSQL += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing

        Try

            ' BuildList reads the whole reader before the Finally block runs, so closing the
            ' reader afterwards does not cut the list short.
            dataReader = db.ExecuteReader(CommandType.Text, strSQL)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed whether mapping succeeded or threw. The check skips closing
            ' when ExecuteReader failed and left the reader as Nothing.
            If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' With both arguments empty, this returns every row from the default database.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_AgentClientJoint)
        Dim b_agentclientjointList As List(Of b_AgentClientJoint) = Retrieve(String.Empty, String.Empty)
        Return b_agentclientjointList
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_AgentClientJoint)
        Dim b_agentclientjointList As List(Of b_AgentClientJoint) = Retrieve(criteria, String.Empty)
        Return b_agentclientjointList
    End Function

    Public Shared Function RetrieveByKey(ByVal agentclientjointid As Integer, ByVal connectionStringName As String) As b_AgentClientJoint
        ' The integer key is formatted into the criteria, so 42 gives "AgentClientJointId = 42".
        ' Because the key is an Integer, the text is always a plain number.
        Dim b_agentclientjointList As List(Of b_AgentClientJoint) = Retrieve(String.Format("AgentClientJointId = {0}", agentclientjointid), connectionStringName)
        ' No match returns Nothing rather than an empty object. Otherwise the first row is
        ' returned, with any further matches ignored.
        If b_agentclientjointList.Count = 0 Then
            Return Nothing
        End If
        Return b_agentclientjointList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal agentclientjointid As Integer) As b_AgentClientJoint
        Dim b_agentclientjoint As b_AgentClientJoint = RetrieveByKey(agentclientjointid, String.Empty)
        Return b_agentclientjoint
    End Function

    ''' <summary>
    ''' BuildList reads columns by name, so the query must return every column listed here. A DBNull
    ''' value skips the assignment and leaves the property at whatever a new b_AgentClientJoint
    ''' starts with.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_AgentClientJoint)
        Dim b_agentclientjointList As New List(Of b_AgentClientJoint)
        Dim b_agentclientjoint As b_AgentClientJoint
        While (dataReader.Read())
            ' A fresh object is created for each row, so the list entries never share state.
            b_agentclientjoint = New b_AgentClientJoint()

            If Not IsDBNull(dataReader("AgentClientJointId")) Then b_agentclientjoint.AgentClientJointId = CType(dataReader("AgentClientJointId"), Integer)
            If Not IsDBNull(dataReader("AgentClientId")) Then b_agentclientjoint.AgentClientId = CType(dataReader("AgentClientId"), Integer)
            If Not IsDBNull(dataReader("Name1")) Then b_agentclientjoint.Name1 = CType(dataReader("Name1"), String)
            If Not IsDBNull(dataReader("Name2")) Then b_agentclientjoint.Name2 = CType(dataReader("Name2"), String)
            If Not IsDBNull(dataReader("Name3")) Then b_agentclientjoint.Name3 = CType(dataReader("Name3"), String)
            If Not IsDBNull(dataReader("AddressId")) Then b_agentclientjoint.AddressId = CType(dataReader("AddressId"), Integer)
            If Not IsDBNull(dataReader("ValidSignature")) Then b_agentclientjoint.ValidSignature = CType(dataReader("ValidSignature"), Boolean)
            If Not IsDBNull(dataReader("ValidatingAuthority")) Then b_agentclientjoint.ValidatingAuthority = CType(dataReader("ValidatingAuthority"), String)
            If Not IsDBNull(dataReader("AmountRange")) Then b_agentclientjoint.AmountRange = CType(dataReader("AmountRange"), Decimal)
            If Not IsDBNull(dataReader("Designation")) Then b_agentclientjoint.Designation = CType(dataReader("Designation"), String)
            If Not IsDBNull(dataReader("OccupationCode")) Then b_agentclientjoint.OccupationCode = CType(dataReader("OccupationCode"), Integer)
            If Not IsDBNull(dataReader("Pan")) Then b_agentclientjoint.Pan = CType(dataReader("Pan"), String)
            If Not IsDBNull(dataReader("CreatedBy")) Then b_agentclientjoint.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then b_agentclientjoint.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then b_agentclientjoint.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then b_agentclientjoint.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

            ' Rows are added in the order the reader returns them. No order is imposed by the
            ' "select *" query itself.
            b_agentclientjointList.Add(b_agentclientjoint)
        End While

        Return b_agentclientjointList
    End Function

#End Region

#Region "To DataTable Methods"

    ''' <summary>
    ''' ToListOfObjects maps rows by reflection. Each public property of b_AgentClientJoint needs a
    ''' column of the same name in the table, or the row lookup throws. The column's value must also
    ''' be assignable to the property's type.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_AgentClientJoint)
        ' An empty table yields Nothing, not an empty list, so callers must check for Nothing.
        If dt.Rows.Count = 0 Then Return Nothing

        Dim objList As New List(Of b_AgentClientJoint)
        Dim singleObj As New b_AgentClientJoint
        Dim dr As DataRow
        Dim i As Integer
        ' Property metadata is read once from a throwaway instance and reused for every row.
        Dim properties() As System.Reflection.PropertyInfo = singleObj.[GetType]().GetProperties()

        For i = 0 To dt.Rows.Count - 1

            dr = dt.Rows(i)
            singleObj = New b_AgentClientJoint

            For Each prop As System.Reflection.PropertyInfo In properties
                ' DBNull becomes Nothing, which leaves nullable properties unset. Any other value
                ' is passed to SetValue unconverted.
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(singleObj, Nothing, Nothing)
                Else
                    prop.SetValue(singleObj, dr(prop.Name), Nothing)
                End If
            Next

            objList.Add(singleObj)
        Next

        singleObj = Nothing

        properties = Nothing

        Return objList

    End Function

    ''' <summary>
    ''' ToDataTable is the reverse mapping: one column per public property and one row per list
    ''' element, with Nothing values stored as DBNull.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_agentclientjointList As List(Of b_AgentClientJoint)) As DataTable
        ' An empty list yields Nothing rather than a table with columns, because the column set is
        ' taken from the first element's runtime type.
        If b_agentclientjointList.Count = 0 Then Return Nothing

        Dim singleObj As b_AgentClientJoint = b_agentclientjointList(0)

        Dim dr As DataRow
        Dim i As Integer

        Dim properties() As System.Reflection.PropertyInfo = singleObj.[GetType]().GetProperties()


        Dim dt As New DataTable()

        i = 0
        While i < properties.Length
            Dim [property] As System.Reflection.PropertyInfo = properties(i)
            ' A DataColumn cannot hold a Nullable type, so for a generic property the type
            ' argument is recovered from the type's name. "System.Nullable`1[System.Int32]" is cut
            ' at "[" and stripped of brackets to "System.Int32". That name is then resolved
            ' case-insensitively, without throwing if it is not found.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' A non-generic property type, such as String, is used for the column as it is.
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While

        i = 0
        While i < b_agentclientjointList.Count

            singleObj = b_agentclientjointList(i)

            ' Each row is created from the table so that it carries the columns defined above
            ' before the values are filled in.
            dr = dt.NewRow()

            For Each [property] As System.Reflection.PropertyInfo In properties
                ' Each property value is read through reflection. Nothing becomes DBNull, because
                ' a DataRow does not accept Nothing for a typed column.
                If [property].GetValue(singleObj, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(singleObj, Nothing)
                End If
            Next

            dt.Rows.Add(dr)

            i += 1
        End While

        singleObj = Nothing

        properties = Nothing

        Return dt

    End Function

#End Region

End Class
End Namespace
