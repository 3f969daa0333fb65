#Region "Namespace"
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
''' <summary>
''' Moves g_OrgElement entities to and from the g_OrgElement table through Enterprise Library's
''' Database, building each statement as text SQL. Entity values go in as parameters, while caller
''' criteria strings are spliced in verbatim. Each family of public overloads funnels into one
''' worker that picks the named or default connection string, builds the statement, binds parameters
''' and executes, optionally inside a caller's DbTransaction. Insert writes all fifteen non-key
''' columns and reads back the new identity; Update writes only the fields that carry a value;
''' Delete and Retrieve match by OrgElementId or by a where-clause fragment. Retrieve feeds its
''' reader through BuildList, and two reflection helpers convert between entity lists and
''' DataTables; the class keeps no state between calls.
''' </summary>
Public Class g_OrgElementDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Inserts a g_OrgElement object into the database.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_orgelement As g_OrgElement)
        ' Passing Nothing for the ByRef identity argument makes the worker write the new
        ' OrgElementId into a temporary, so callers of this overload never see it. The empty name
        ' selects the default connection string.
        Insert(g_orgelement, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a g_OrgElement object into the database.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_orgelement As g_OrgElement, ByVal connectionStringName As String)
        ' Same as the overload above, but the connection is taken from the named configuration
        ' entry instead of the default one.
        Insert(g_orgelement, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a g_OrgElement object into the database and sets its
    ''' identity value to the OrgElementId property of the passed in entity.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_orgelement As g_OrgElement, ByRef OrgElementId As Integer)
        ' Only the caller's variable receives the identity through the ByRef argument; the worker
        ' assigns nothing back to the entity's own OrgElementId.
        Insert(g_orgelement, Nothing, String.Empty, OrgElementId)
    End Sub

    ''' <summary>
    ''' Inserts a g_OrgElement object into the database and sets its
    ''' identity value to the OrgElementId property of the passed in entity.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_orgelement As g_OrgElement, ByVal connectionStringName As String, _
        ByRef OrgElementId As Integer)
        Insert(g_orgelement, Nothing, connectionStringName, OrgElementId)
    End Sub

    ''' <summary>
    ''' Inserts a g_OrgElement object into the database and sets its
    ''' identity value to the OrgElementId property of the passed in entity.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_orgelement As g_OrgElement, ByVal transaction As DbTransaction, _
        ByRef OrgElementId As Integer)
        ' With a transaction the insert and the identity read run on the transaction's connection,
        ' so the new row is visible to the caller's later commands in that transaction before
        ' commit.
        Insert(g_orgelement, transaction, String.Empty, OrgElementId)
    End Sub

    ''' <summary>
    ''' Inserts a g_OrgElement object into the database.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_orgelement As g_OrgElement, ByVal transaction As DbTransaction, _
        ByVal connectionStringName As String)
        Insert(g_orgelement, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a g_OrgElement object into the database.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_orgelement As g_OrgElement, ByVal transaction As DbTransaction)
        Insert(g_orgelement, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts a g_OrgElement object into the database and sets its
    ''' identity value to the OrgElementId property of the passed in entity.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_orgelement As g_OrgElement, ByVal transaction As DbTransaction, _
        ByVal connectionStringName As String, ByRef OrgElementId As Integer)

        Dim db As Database
        ' A null or empty name selects ConfigManager.ConnectionStringName, which is why every
        ' convenience overload passes String.Empty when no name is given.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand

        Dim sql As StringBuilder = New StringBuilder()

        sql.Append("insert into g_OrgElement(")

        ' The column list here and the placeholder list below must stay in the same order, because
        ' the insert pairs them by position. OrgElementId is left out since the database generates
        ' it and scope_identity() returns it.
        sql.Append("[ParentOrgElementId], [OrgElementTypeId], [Category], [Code], [Name], [OpeningDate], [Status], [StatusDate], [WeekHoliday], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [addressid], [MappedAccountHeadId]")
        sql.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix (for example @ on SQL Server),
        ' so the same name given later to AddInParameter binds to this placeholder.
        sql.AppendFormat("{0}", db.BuildParameterName("ParentOrgElementId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("OrgElementTypeId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Category"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Code"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Name"))
        sql.AppendFormat(",{0}", db.BuildParameterName("OpeningDate"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Status"))
        sql.AppendFormat(",{0}", db.BuildParameterName("StatusDate"))
        sql.AppendFormat(",{0}", db.BuildParameterName("WeekHoliday"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("addressid"))
        sql.AppendFormat(",{0}", db.BuildParameterName("MappedAccountHeadId"))
        sql.Append(")")

        ' Appending scope_identity() to the same batch returns the identity generated by this
        ' insert in the current scope, which ExecuteScalar then reads as the first value of the
        ' batch's result.
        sql.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sql.ToString())
        Dim objparam As Object

        ' Each nullable field without a value is bound as DBNull.Value, so its column receives
        ' NULL; all fifteen parameters are always added, one for each placeholder built above.
        If g_orgelement.ParentOrgElementId.HasValue = True Then
            objparam = g_orgelement.ParentOrgElementId
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ParentOrgElementId"), DbType.Int32, objparam)
        If g_orgelement.OrgElementTypeId.HasValue = True Then
            objparam = g_orgelement.OrgElementTypeId
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OrgElementTypeId"), DbType.Int32, objparam)
        ' String fields use Nothing as the "no value" case; a non-Nothing string is sent unchanged
        ' as a DbType.String parameter.
        If g_orgelement.Category IsNot Nothing Then
            objparam = g_orgelement.Category
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Category"), DbType.String, objparam)
        If g_orgelement.Code IsNot Nothing Then
            objparam = g_orgelement.Code
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, objparam)
        If g_orgelement.Name IsNot Nothing Then
            objparam = g_orgelement.Name
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, objparam)
        ' For dates, DateTime.MinValue is treated like a missing value and stored as NULL, so an
        ' entity whose OpeningDate was never set past the default still inserts cleanly. Integer
        ' fields have no such marker in Insert: Integer.MinValue is inserted as an ordinary
        ' number.
        If g_orgelement.OpeningDate.HasValue = True AndAlso g_orgelement.OpeningDate.Value <> DateTime.MinValue Then
            objparam = g_orgelement.OpeningDate
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OpeningDate"), DbType.DateTime, objparam)
        If g_orgelement.Status.HasValue = True Then
            objparam = g_orgelement.Status
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, objparam)
        If g_orgelement.StatusDate.HasValue = True AndAlso g_orgelement.StatusDate.Value <> DateTime.MinValue Then
            objparam = g_orgelement.StatusDate
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("StatusDate"), DbType.DateTime, objparam)
        If g_orgelement.WeekHoliday IsNot Nothing Then
            objparam = g_orgelement.WeekHoliday
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("WeekHoliday"), DbType.String, objparam)
        If g_orgelement.CreatedBy.HasValue = True Then
            objparam = g_orgelement.CreatedBy
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objparam)
        If g_orgelement.CreatedOn.HasValue = True AndAlso g_orgelement.CreatedOn.Value <> DateTime.MinValue Then
            objparam = g_orgelement.CreatedOn
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objparam)
        If g_orgelement.LastModifiedBy.HasValue = True Then
            objparam = g_orgelement.LastModifiedBy
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objparam)
        If g_orgelement.LastModifiedOn.HasValue = True AndAlso g_orgelement.LastModifiedOn.Value <> DateTime.MinValue Then
            objparam = g_orgelement.LastModifiedOn
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objparam)
        If g_orgelement.addressid.HasValue = True Then
            objparam = g_orgelement.addressid
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("addressid"), DbType.Int32, objparam)
        If g_orgelement.MappedAccountHeadId.HasValue = True Then
            objparam = g_orgelement.MappedAccountHeadId
        Else
            objparam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MappedAccountHeadId"), DbType.Int32, objparam)

        Try
            ' Without a transaction the Database object supplies its own connection; with one, the
            ' command runs on the transaction's connection so it commits or rolls back with the
            ' caller's other work.
            If transaction Is Nothing Then
                ' scope_identity() yields a SQL numeric value, so CInt converts it to Integer
                ' before it is handed back through the ByRef argument.
                OrgElementId = CInt(db.ExecuteScalar(cmd))
            Else
                OrgElementId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it; with a transaction the
            ' connection belongs to the caller and has to stay open until they commit or roll
            ' back.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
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
    ''' Updates a record in the g_OrgElement table.
    ''' </summary>
    Public Shared Function Update(ByVal g_orgelement As g_OrgElement) As Integer
        ' Nothing for criteria makes the worker match the row by the entity's OrgElementId, so
        ' that property must hold the key of the row to change.
        Return Update(g_orgelement, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the g_OrgElement table.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Function Update(ByVal g_orgelement As g_OrgElement, ByVal transaction As DbTransaction) As Integer
        Return Update(g_orgelement, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the g_OrgElement table.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Function Update(ByVal g_orgelement As g_OrgElement, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(g_orgelement, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the g_OrgElement table.
    ''' </summary>
    Public Shared Function Update(ByVal g_orgelement As g_OrgElement, ByVal criteria As String) As Integer
        ' A non-empty criteria replaces the key match, so the same SET values are written to every
        ' row the fragment selects and the entity's OrgElementId is ignored.
        Return Update(g_orgelement, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the g_OrgElement table.
    ''' </summary>
    Public Shared Function Update(ByVal g_orgelement As g_OrgElement, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(g_orgelement, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the g_OrgElement table.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Function Update(ByVal g_orgelement As g_OrgElement, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(g_orgelement, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the g_OrgElement table.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Function Update(ByVal g_orgelement As g_OrgElement, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        ' Connection selection follows the same rule as Insert: an empty name falls back to
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand

        Dim sql As StringBuilder = New StringBuilder()

        ' The SET clause lists only fields that hold a value: a nullable without a value, or a
        ' string that is Nothing, leaves its column untouched. A comma goes before every item
        ' except the first, which is detected by the builder still being empty.
        If g_orgelement.ParentOrgElementId.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("ParentOrgElementId = {0}", db.BuildParameterName("ParentOrgElementId"))
        End If

        If g_orgelement.OrgElementTypeId.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("OrgElementTypeId = {0}", db.BuildParameterName("OrgElementTypeId"))
        End If

        If g_orgelement.Category IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Category = {0}", db.BuildParameterName("Category"))
        End If

        If g_orgelement.Code IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If

        If g_orgelement.Name IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If

        ' Unlike Insert, a date equal to DateTime.MinValue still gets a SET item here; it is
        ' turned into NULL when its parameter is bound below.
        If g_orgelement.OpeningDate.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("OpeningDate = {0}", db.BuildParameterName("OpeningDate"))
        End If

        If g_orgelement.Status.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If

        If g_orgelement.StatusDate.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("StatusDate = {0}", db.BuildParameterName("StatusDate"))
        End If

        If g_orgelement.WeekHoliday IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("WeekHoliday = {0}", db.BuildParameterName("WeekHoliday"))
        End If

        If g_orgelement.CreatedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If g_orgelement.CreatedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If g_orgelement.LastModifiedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If g_orgelement.LastModifiedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If g_orgelement.addressid.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("addressid = {0}", db.BuildParameterName("addressid"))
        End If

        If g_orgelement.MappedAccountHeadId.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("MappedAccountHeadId = {0}", db.BuildParameterName("MappedAccountHeadId"))
        End If

        ' With no field to set the method returns 0 at once, without opening a connection or
        ' sending any SQL.
        If sql.Length = 0 Then
            Return 0
        End If

        ' Example: with only Name and Status set and no criteria, the final text on SQL Server is
        ' "update g_OrgElement set Name = @Name, Status = @Status  where  OrgElementId =
        ' @OrgElementId".
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        Else
            ' The criteria fragment is copied into the statement as written, so it must be valid
            ' SQL for this table, and nothing in it is bound as a parameter here.
            sql.AppendFormat(" where {0}", criteria)
        End If

        ' The verb is prepended only now because the empty-builder test used for commas above
        ' depends on the builder holding nothing but SET items.
        sql.Insert(0, "update g_OrgElement set ")

        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Parameters must be added under exactly the same conditions as the SET items above, so
        ' every placeholder has a value. Integer.MinValue marks "write NULL": a value that is
        ' present but equal to it binds DBNull.Value instead of the number.
        If g_orgelement.ParentOrgElementId.HasValue = True Then
            If g_orgelement.ParentOrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ParentOrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ParentOrgElementId"), DbType.Int32, g_orgelement.ParentOrgElementId)
            End If

        End If

        If g_orgelement.OrgElementTypeId.HasValue = True Then
            If g_orgelement.OrgElementTypeId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementTypeId"), DbType.Int32, g_orgelement.OrgElementTypeId)
            End If

        End If

        ' Strings have no NULL marker: Nothing skips the column and any other string is written
        ' unchanged, so this method cannot set a string column to NULL.
        If g_orgelement.Category IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Category"), DbType.String, g_orgelement.Category)
        End If

        If g_orgelement.Code IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, g_orgelement.Code)
        End If

        If g_orgelement.Name IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, g_orgelement.Name)
        End If

        ' A date equal to DateTime.MinValue binds DBNull.Value and clears the column; any other
        ' date is written unchanged.
        If g_orgelement.OpeningDate.HasValue = True Then
            If g_orgelement.OpeningDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OpeningDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OpeningDate"), DbType.DateTime, g_orgelement.OpeningDate)
            End If

        End If

        If g_orgelement.Status.HasValue = True Then
            If g_orgelement.Status.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, g_orgelement.Status)
            End If

        End If

        If g_orgelement.StatusDate.HasValue = True Then
            If g_orgelement.StatusDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("StatusDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StatusDate"), DbType.DateTime, g_orgelement.StatusDate)
            End If

        End If

        If g_orgelement.WeekHoliday IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("WeekHoliday"), DbType.String, g_orgelement.WeekHoliday)
        End If

        If g_orgelement.CreatedBy.HasValue = True Then
            If g_orgelement.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_orgelement.CreatedBy)
            End If

        End If

        If g_orgelement.CreatedOn.HasValue = True Then
            If g_orgelement.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_orgelement.CreatedOn)
            End If

        End If

        If g_orgelement.LastModifiedBy.HasValue = True Then
            If g_orgelement.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_orgelement.LastModifiedBy)
            End If

        End If

        If g_orgelement.LastModifiedOn.HasValue = True Then
            If g_orgelement.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_orgelement.LastModifiedOn)
            End If

        End If

        If g_orgelement.addressid.HasValue = True Then
            If g_orgelement.addressid.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("addressid"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("addressid"), DbType.Int32, g_orgelement.addressid)
            End If

        End If

        If g_orgelement.MappedAccountHeadId.HasValue = True Then
            If g_orgelement.MappedAccountHeadId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("MappedAccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("MappedAccountHeadId"), DbType.Int32, g_orgelement.MappedAccountHeadId)
            End If

        End If

        ' The key parameter is bound only when the WHERE clause refers to it, which is when no
        ' criteria were given.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, g_orgelement.OrgElementId)
        End If

        ' ExecuteNonQuery returns the number of affected rows, which becomes this method's result:
        ' 0 when nothing matched, and possibly more than 1 when criteria select several rows.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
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
    ''' Deletes a record from the g_OrgElement table by its primary key.
    ''' </summary>
    Public Shared Function Delete(ByVal g_orgelement As g_OrgElement) As Integer
        ' Only the entity's OrgElementId is read; no other field affects which row is removed.
        Return Delete(g_orgelement, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the g_OrgElement table by its primary key.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Function Delete(ByVal g_orgelement As g_OrgElement, ByVal transaction As DbTransaction) As Integer
        Return Delete(g_orgelement, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the g_OrgElement table by its primary key.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Function Delete(ByVal g_orgelement As g_OrgElement, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(g_orgelement, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes the records from the g_OrgElement table that match the criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' The entity is Nothing here, so criteria must be non-empty: with an empty string the
        ' worker falls back to the key match and reads OrgElementId from Nothing, raising
        ' NullReferenceException.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes the records from the g_OrgElement table that match the criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes the records from the g_OrgElement table that match the criteria.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes records from the g_OrgElement table by primary key or by criteria.
    ''' Gives the ability to specify a transaction to enlist in.
    ''' </summary>
    Public Shared Function Delete(ByVal g_orgelement As g_OrgElement, ByVal criteria As String, ByVal transaction As DbTransaction, _
        ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand

        Dim sql As StringBuilder = New StringBuilder()
        sql.AppendFormat("delete from g_OrgElement")
        ' An empty criteria deletes one row by key, which requires a non-Nothing entity; otherwise
        ' every row matching the fragment is deleted and the entity is not read.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where OrgElementId =  {0}", db.BuildParameterName("OrgElementId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sql.ToString())

        ' The key parameter is added only for the key form of the statement, matching the
        ' placeholder built above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, g_orgelement.OrgElementId)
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
            ' As in Insert and Update, the connection is closed here only when no caller
            ' transaction owns it.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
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
    ''' Retrieves the records from the g_OrgElement table that match the criteria.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of g_OrgElement)

        ' An empty or null criteria leaves the query without a where clause and returns every row;
        ' otherwise the fragment is appended after " where " as written.
        Dim sql As String = "select * from g_OrgElement"

        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing

        Try
            ' ExecuteReader supplies the reader's connection; BuildList reads every row before the
            ' list is returned, and closing the reader in Finally ends its use of the connection.
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Retrieves all records from the g_OrgElement table
    ''' </summary>
    Public Shared Function Retrieve() As System.Collections.Generic.List(Of g_OrgElement)
        ' Both empty strings mean no where clause and the default connection string, so every row
        ' of the table is returned.
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves the records from the g_OrgElement table that match the criteria.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of g_OrgElement)
        Return Retrieve(criteria, String.Empty)
    End Function

#Region "Retrieve By Key"

    ''' <summary>
    ''' Retrieves a single record from the g_OrgElement table by its primary key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal orgelementid As Integer, ByVal connectionStringName As String) As g_OrgElement

        ' The key is formatted into the criteria text, e.g. 42 becomes "OrgElementId = 42"; being
        ' an Integer, it contributes only digits and an optional minus sign.
        Dim result As System.Collections.Generic.List(Of g_OrgElement) = Retrieve(String.Format("OrgElementId = {0}", orgelementid), connectionStringName)

        ' A missing key gives Nothing rather than an exception; if several rows matched, only the
        ' first the reader returned is kept.
        If result.Count = 0 Then
            Return Nothing
        Else
            Return result(0)
        End If

    End Function

    ''' <summary>
    ''' Retrieves a single record from the g_OrgElement table by its primary key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal orgelementid As Integer) As g_OrgElement
        Return RetrieveByKey(orgelementid, String.Empty)
    End Function

#End Region

    ''' <summary>
    ''' Builds a list of g_OrgElement objects from the data reader records.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As System.Collections.Generic.List(Of g_OrgElement)
        ' Each row read becomes a new entity. Columns are looked up by name, so the reader has to
        ' expose every column used below, which the select * in Retrieve provides.
        Dim results As New System.Collections.Generic.List(Of g_OrgElement)

        Dim entity As g_OrgElement

        While dataReader.Read()
            entity = New g_OrgElement()

            ' NULL columns are skipped, leaving the entity's default for that property. DirectCast
            ' needs the exact CLR type, so an integer column must arrive as Integer and a date
            ' column as DateTime, or the cast throws InvalidCastException.
            If Not IsDBNull(dataReader("OrgElementId")) Then
                entity.OrgElementId = DirectCast(dataReader("OrgElementId"), Integer)
            End If

            If Not IsDBNull(dataReader("ParentOrgElementId")) Then
                entity.ParentOrgElementId = DirectCast(dataReader("ParentOrgElementId"), Integer)
            End If

            If Not IsDBNull(dataReader("OrgElementTypeId")) Then
                entity.OrgElementTypeId = DirectCast(dataReader("OrgElementTypeId"), Integer)
            End If

            If Not IsDBNull(dataReader("Category")) Then
                entity.Category = DirectCast(dataReader("Category"), String)
            End If

            If Not IsDBNull(dataReader("Code")) Then
                entity.Code = DirectCast(dataReader("Code"), String)
            End If

            If Not IsDBNull(dataReader("Name")) Then
                entity.Name = DirectCast(dataReader("Name"), String)
            End If

            If Not IsDBNull(dataReader("OpeningDate")) Then
                ' Date columns are copied unchanged, so a stored date is never turned back into
                ' DateTime.MinValue or any other marker value.
                entity.OpeningDate = DirectCast(dataReader("OpeningDate"), DateTime)
            End If

            If Not IsDBNull(dataReader("Status")) Then
                entity.Status = DirectCast(dataReader("Status"), Integer)
            End If

            If Not IsDBNull(dataReader("StatusDate")) Then
                entity.StatusDate = DirectCast(dataReader("StatusDate"), DateTime)
            End If

            If Not IsDBNull(dataReader("WeekHoliday")) Then
                entity.WeekHoliday = DirectCast(dataReader("WeekHoliday"), String)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                entity.CreatedBy = DirectCast(dataReader("CreatedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                entity.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                entity.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                entity.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("addressid")) Then
                entity.addressid = DirectCast(dataReader("addressid"), Integer)
            End If

            If Not IsDBNull(dataReader("MappedAccountHeadId")) Then
                entity.MappedAccountHeadId = DirectCast(dataReader("MappedAccountHeadId"), Integer)
            End If


            results.Add(entity)
        End While

        Return results
    End Function

    ''' <summary>
    ''' Maps each DataRow to a new entity by reflection, setting every public property from the
    ''' column of the same name. Zero rows give Nothing rather than an empty list, so callers must
    ''' check for Nothing. Each property needs a matching column whose value is assignable to the
    ''' property's type, or the row lookup or SetValue throws.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of g_OrgElement)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim Entities As List(Of g_OrgElement) = New List(Of g_OrgElement)()
        ' This instance exists only to obtain the property list once; a fresh entity replaces it
        ' before any row is mapped.
        Dim Entity As g_OrgElement = New g_OrgElement()

        Dim propList As System.Reflection.PropertyInfo() = Entity.[GetType]().GetProperties()

        For Each dr As DataRow In dt.Rows
            Entity = New g_OrgElement()

            For Each pi As System.Reflection.PropertyInfo In propList
                ' DBNull becomes Nothing, which a Nullable(Of T) or String property accepts as "no
                ' value".
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(Entity, Nothing, Nothing)
                Else
                    pi.SetValue(Entity, dr(pi.Name), Nothing)
                End If
            Next

            Entities.Add(Entity)
        Next

        Entity = Nothing
        propList = Nothing

        Return Entities

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per entity, the reverse
    ''' direction of ToListOfObjects. An empty list gives Nothing instead of an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal g_orgelementList As List(Of g_OrgElement)) As DataTable

        If g_orgelementList.Count = 0 Then
            Return Nothing
        End If

        Dim Entity As g_OrgElement = g_orgelementList(0)
        ' Column definitions come from the first entity's runtime type, and that same property
        ' list is used to read every entity in the list.
        Dim propList As System.Reflection.PropertyInfo() = Entity.[GetType]().GetProperties()
        Dim dt = New DataTable()
        For Each pi As System.Reflection.PropertyInfo In propList
            ' DataColumn cannot take a Nullable type, so the inner type name is extracted:
            ' "System.Nullable`1[System.Int32]" is cut from "[" onward, the brackets are removed,
            ' and Type.GetType resolves "System.Int32" without throwing and ignoring case.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
        Next

        Dim dr As DataRow
        For Each Entity In g_orgelementList
            dr = dt.NewRow()
            For Each pi As System.Reflection.PropertyInfo In propList
                ' Nothing, including a Nullable without a value, is stored as DBNull.Value. A
                ' Nullable with a value boxes as its inner type, which matches the column type
                ' chosen above.
                If pi.GetValue(Entity, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(Entity, Nothing)
                End If
            Next

            dt.Rows.Add(dr)
        Next

        dr = Nothing
        propList = Nothing
        Return dt

    End Function

#End Region

End Class
End Namespace
