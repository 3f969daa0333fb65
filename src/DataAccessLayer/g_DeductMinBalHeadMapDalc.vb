Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Namespace DataAccessLayer
''' <summary>
''' Groups every database operation for the g_DeductMinBalHeadMap table as Shared methods, so
''' callers never create an instance. Each public overload fills in defaults and forwards to the one
''' full overload of its operation. Each full overload resolves a Database object from the
''' connection string name, builds the SQL text, binds parameters and runs the command.
''' </summary>
Public Class g_DeductMinBalHeadMapDalc
#Region "Insertion Method(s)"

    ''' <summary>
    ''' This insert function overload will be used when ConnectionStringName is specified in DatabaseFactory.CreateDatabase method.
    ''' </summary>
    ''' <param name="g_deductminbalheadmap"></param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap)
        ' Passes Nothing for the ByRef key argument, so the identity generated by the insert goes
        ' into a temporary and the caller never sees it. Use an overload that takes
        ' DeductMinBalHeadMapId when the new key is needed.
        Insert(g_deductminbalheadmap, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' This insert function overload will be used when ConnectionStringName is specified in DatabaseFactory.CreateDatabase method.
    ''' </summary>
    ''' <param name="g_deductminbalheadmap"></param>
    ''' <param name="connectionStringName"></param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal connectionStringName As String)
        ' Same as the single-argument overload, but the named connection string replaces the
        ' configured default. The generated key is still discarded.
        Insert(g_deductminbalheadmap, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' This insert function overload will be used when ConnectionStringName is specified in DatabaseFactory.CreateDatabase method.
    ''' </summary>
    ''' <param name="g_deductminbalheadmap"></param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByRef DeductMinBalHeadMapId As Int32)
        ' The caller's variable is passed ByRef through to the base Insert, so it holds the new
        ' identity value when this returns.
        Insert(g_deductminbalheadmap, Nothing, String.Empty, DeductMinBalHeadMapId)
    End Sub

    ''' <summary>
    ''' This insert function overload will be used when ConnectionStringName is specified in DatabaseFactory.CreateDatabase method.
    ''' </summary>
    ''' <param name="g_deductminbalheadmap"></param>
    ''' <param name="connectionStringName"></param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal connectionStringName As String, ByRef DeductMinBalHeadMapId As Int32)
        ' Combines an explicit connection string name with returning the new key through the ByRef
        ' argument.
        Insert(g_deductminbalheadmap, Nothing, connectionStringName, DeductMinBalHeadMapId)
    End Sub

    '/// <summary>
    '/// This insert function overload will be used when Transactions ( Local or Distributed ) are used in user application.
    '/// </summary>
    '/// <param name="transaction"></param>
    '/// <param name="g_deductminbalheadmap"></param>
    '/// <remarks></remarks>
    Public Shared Sub Insert(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal transaction As DbTransaction, ByRef DeductMinBalHeadMapId As Int32)
        ' Runs the insert on the caller's transaction and hands back the new key. The connection
        ' is left open, because the transaction owner must commit or roll back.
        Insert(g_deductminbalheadmap, transaction, String.Empty, DeductMinBalHeadMapId)
    End Sub

    '/// <summary>
    '/// This insert function overload will be used when Transactions ( Local or Distributed ) are used in user application.
    '/// </summary>
    '/// <param name="transaction"></param>
    '/// <param name="connectionStringName"></param>
    '/// <param name="g_deductminbalheadmap"></param>
    '/// <remarks></remarks>
    Public Shared Sub Insert(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        ' Transactional insert that discards the generated key.
        Insert(g_deductminbalheadmap, transaction, connectionStringName, Nothing)
    End Sub

    '/// <summary>
    '/// This insert function overload will be used when Transactions ( Local or Distributed ) are used in user application.
    '/// </summary>
    '/// <param name="transaction"></param>
    '/// <param name="g_deductminbalheadmap"></param>
    '/// <remarks></remarks>
    Public Shared Sub Insert(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal transaction As DbTransaction)
        ' Transactional insert on the default connection string. The generated key is discarded.
        Insert(g_deductminbalheadmap, transaction, String.Empty, Nothing)
    End Sub

    '/// <summary>
    '/// This insert function will be used as the base function when Insert operation is performed.
    '/// </summary>
    '/// <param name="g_deductminbalheadmap"></param>
    '/// <param name="transaction"></param>
    '/// <param name="connectionStringName"></param>
    '/// <remarks></remarks>
    Public Shared Sub Insert(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DeductMinBalHeadMapId As Int32)
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. Every full
        ' overload in this class repeats this rule, so all operations hit the same database unless
        ' a name is given.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim insertQuery As New StringBuilder
        Dim paramValue As Object

        '(p) parameterized
        insertQuery.Append("insert into g_DeductMinBalHeadMap(")
        ' DeductMinBalHeadMapId is not in the column list, so the database must generate the key.
        ' The trailing scope_identity select reads that generated value back.
        insertQuery.Append("[AccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IncomeHeadId], [ChargesAmount], [MaxChargesAmount], [NoOfWithCount], [ChequeChargesAmount]")

        insertQuery.Append(") values( ")
        ' Placeholders are built through BuildParameterName, so they carry the provider's prefix,
        ' for example @AccountHeadId on SQL Server. The AddInParameter calls below must use the
        ' same names for binding to succeed.
        insertQuery.Append(String.Format("{0}", db.BuildParameterName("AccountHeadId")))
        insertQuery.Append(String.Format(",{0}", db.BuildParameterName("CreatedBy")))
        insertQuery.Append(String.Format(",{0}", db.BuildParameterName("CreatedOn")))
        insertQuery.Append(String.Format(",{0}", db.BuildParameterName("LastModifiedBy")))
        insertQuery.Append(String.Format(",{0}", db.BuildParameterName("LastModifiedOn")))
        insertQuery.Append(String.Format(",{0}", db.BuildParameterName("IncomeHeadId")))
        insertQuery.Append(String.Format(",{0}", db.BuildParameterName("ChargesAmount")))
        insertQuery.Append(String.Format(",{0}", db.BuildParameterName("MaxChargesAmount")))
        insertQuery.Append(String.Format(",{0}", db.BuildParameterName("NoOfWithCount")))
        insertQuery.Append(String.Format(",{0}", db.BuildParameterName("ChequeChargesAmount")))
        insertQuery.Append(")")
        ' The select runs in the same batch and scope as the insert, so scope_identity returns the
        ' key just generated for this row. ExecuteScalar then picks it up as the first column of
        ' the first row.
        insertQuery.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(insertQuery.ToString)

        ' A Nullable without a value is written as DBNull.Value. Here Int32.MinValue and
        ' Decimal.MinValue are stored as real numbers; Update, by contrast, treats them as "set to
        ' NULL".
        If g_deductminbalheadmap.AccountHeadId.HasValue Then
            paramValue = g_deductminbalheadmap.AccountHeadId
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)

        If g_deductminbalheadmap.CreatedBy.HasValue Then
            paramValue = g_deductminbalheadmap.CreatedBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        ' For dates, DateTime.MinValue also counts as unset and becomes NULL. An entity whose
        ' CreatedOn was never set beyond its default therefore stores no date.
        If g_deductminbalheadmap.CreatedOn.HasValue AndAlso g_deductminbalheadmap.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = g_deductminbalheadmap.CreatedOn
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If g_deductminbalheadmap.LastModifiedBy.HasValue Then
            paramValue = g_deductminbalheadmap.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If g_deductminbalheadmap.LastModifiedOn.HasValue AndAlso g_deductminbalheadmap.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = g_deductminbalheadmap.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        If g_deductminbalheadmap.IncomeHeadId.HasValue Then
            paramValue = g_deductminbalheadmap.IncomeHeadId
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("IncomeHeadId"), DbType.Int32, paramValue)

        ' Amounts are bound as DbType.Decimal, so the column's precision and scale decide any
        ' rounding on the database side.
        If g_deductminbalheadmap.ChargesAmount.HasValue Then
            paramValue = g_deductminbalheadmap.ChargesAmount
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ChargesAmount"), DbType.Decimal, paramValue)

        If g_deductminbalheadmap.MaxChargesAmount.HasValue Then
            paramValue = g_deductminbalheadmap.MaxChargesAmount
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("MaxChargesAmount"), DbType.Decimal, paramValue)

        If g_deductminbalheadmap.NoOfWithCount.HasValue Then
            paramValue = g_deductminbalheadmap.NoOfWithCount
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("NoOfWithCount"), DbType.Int32, paramValue)

        If g_deductminbalheadmap.ChequeChargesAmount.HasValue Then
            paramValue = g_deductminbalheadmap.ChequeChargesAmount
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ChequeChargesAmount"), DbType.Decimal, paramValue)

        ' Every one of the ten parameters is bound before execution, because the VALUES list
        ' always names all ten placeholders.
        Try
            If transaction Is Nothing Then
                ' The scalar comes back as Object and is converted implicitly to Int32 on
                ' assignment. An identity beyond the Int32 range would fail here, after the row
                ' has already been written.
                DeductMinBalHeadMapId = db.ExecuteScalar(dbCommand)
            Else
                ' With a transaction, the command runs on the transaction's own connection. That
                ' lets several inserts and updates commit or roll back together.
                DeductMinBalHeadMapId = db.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it, meaning no transaction was
            ' passed. Closing a transaction's connection here would break the caller's later
            ' commands.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Updation Method(s)"

    '''<Summary>
    ''' This method uses primary key field(s) in the where clause of the update query being generated
    ''' </Summary>
    ''' <remarks>Update operation will be performed on the basis of primary key(s).</remarks>
    Public Overloads Shared Function Update(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap) As Integer
        ' Primary-key update: criteria is Nothing, so the WHERE clause matches on
        ' DeductMinBalHeadMapId from the entity. Returns the affected row count, or 0 if no
        ' property has a value.
        Return Update(g_deductminbalheadmap, Nothing, Nothing, String.Empty)
    End Function

    '''<Summary>
    ''' This method uses primary key field(s) in the where clause of the update query being generated
    ''' </Summary>
    ''' <remarks>Update operation will be performed on the basis of primary key(s).</remarks> 
    Public Overloads Shared Function Update(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal transaction As DbTransaction) As Integer
        ' Primary-key update inside the caller's transaction, using the default connection string.
        Return Update(g_deductminbalheadmap, Nothing, transaction, String.Empty)
    End Function

    '''<Summary>
    ''' This method uses primary key field(s) in the where clause of the update query being generated
    ''' </Summary>
    ''' <remarks>Update operation will be performed on the basis of primary key(s).</remarks>
    Public Overloads Shared Function Update(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Primary-key update with both a transaction and an explicit connection string name.
        Return Update(g_deductminbalheadmap, Nothing, transaction, connectionStringName)
    End Function

    '''<Summary>
    '''This method uses criteria parameter in the where clause of the update query being generated
    '''</Summary> 
    Public Overloads Shared Function Update(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal criteria As String) As Integer
        ' Criteria update: the same SET values are applied to every row matching the criteria
        ' text, so one call can change many rows.
        Return Update(g_deductminbalheadmap, criteria, Nothing, String.Empty)
    End Function

    '''<Summary>
    '''This method uses criteria parameter in the where clause of the update query being generated
    '''</Summary>
    Public Overloads Shared Function Update(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        ' Criteria update against a named connection string, with no transaction.
        Return Update(g_deductminbalheadmap, criteria, Nothing, connectionStringName)
    End Function
    '''<Summary>
    '''This method uses criteria parameter in the where clause of the update query being generated
    '''</Summary> 
    Public Overloads Shared Function Update(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Criteria update inside the caller's transaction.
        Return Update(g_deductminbalheadmap, criteria, transaction, String.Empty)
    End Function

    '''<Summary>
    ''' This method uses criteria parameter in the where clause of the update query being generated
    '''</Summary>
    Public Overloads Shared Function Update(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Only properties that have a value are written, so a partly filled entity updates just
        ' those columns and leaves the rest untouched.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim updateQuery As New StringBuilder


        If g_deductminbalheadmap.AccountHeadId.HasValue Then

            ' A comma is added only once the builder already holds an assignment, so the SET list
            ' never starts with or doubles a separator.
            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId")))
        End If
        If g_deductminbalheadmap.CreatedBy.HasValue Then

            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
        End If
        ' A CreatedOn holding DateTime.MinValue still passes HasValue and joins the SET list. Its
        ' parameter is bound as NULL further down, which clears the column.
        If g_deductminbalheadmap.CreatedOn.HasValue Then

            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
        End If
        If g_deductminbalheadmap.LastModifiedBy.HasValue Then

            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
        End If
        If g_deductminbalheadmap.LastModifiedOn.HasValue Then

            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
        End If
        If g_deductminbalheadmap.IncomeHeadId.HasValue Then

            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("IncomeHeadId = {0}", db.BuildParameterName("IncomeHeadId")))
        End If
        If g_deductminbalheadmap.ChargesAmount.HasValue Then

            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("ChargesAmount = {0}", db.BuildParameterName("ChargesAmount")))
        End If
        If g_deductminbalheadmap.MaxChargesAmount.HasValue Then

            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("MaxChargesAmount = {0}", db.BuildParameterName("MaxChargesAmount")))
        End If
        If g_deductminbalheadmap.NoOfWithCount.HasValue Then

            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("NoOfWithCount = {0}", db.BuildParameterName("NoOfWithCount")))
        End If
        If g_deductminbalheadmap.ChequeChargesAmount.HasValue Then

            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then updateQuery.Append(", ")
            updateQuery.Append(String.Format("ChequeChargesAmount = {0}", db.BuildParameterName("ChequeChargesAmount")))
        End If

        ' With no assignments there is no valid UPDATE to send, so the method returns 0 without
        ' opening a connection or checking criteria.
        If updateQuery.Length = 0 Then
            Return 0
        End If

        ' An empty criteria selects the primary-key WHERE clause, which means the entity must
        ' carry the key of the row to change.
        If String.IsNullOrEmpty(criteria) Then

            updateQuery.Append(String.Format("  where  DeductMinBalHeadMapId = {0}", db.BuildParameterName("DeductMinBalHeadMapId")))
        Else
            ' The criteria string is placed verbatim into the SQL, without parameters. It must be
            ' a complete condition in the database's own syntax, for example "AccountHeadId = 7".
            updateQuery.Append(String.Format(" where {0}", criteria))
        End If

        ' The "update … set" prefix is inserted at position 0 only now, because the empty check
        ' above relied on the builder holding nothing but assignments.
        updateQuery.Insert(0, "update g_DeductMinBalHeadMap set ")

        ' Example: with only AccountHeadId = 5 and ChargesAmount = 10.5 set and no criteria, the
        ' text is "update g_DeductMinBalHeadMap set AccountHeadId = @AccountHeadId, ChargesAmount
        ' = @ChargesAmount  where  DeductMinBalHeadMapId = @DeductMinBalHeadMapId" on SQL Server.
        dbCommand = db.GetSqlStringCommand(updateQuery.ToString())


        ' The parameter blocks test the same HasValue conditions as the SET-building blocks above.
        ' That keeps every placeholder in the text matched by exactly one bound parameter.
        If g_deductminbalheadmap.AccountHeadId.HasValue Then

            ' Int32.MinValue is the sentinel for "write NULL". A caller clears an integer column
            ' by setting the property to Int32.MinValue, because Nothing would omit the column
            ' from the update altogether.
            If g_deductminbalheadmap.AccountHeadId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_deductminbalheadmap.AccountHeadId)
            End If
        End If

        If g_deductminbalheadmap.CreatedBy.HasValue Then

            If g_deductminbalheadmap.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_deductminbalheadmap.CreatedBy)
            End If
        End If

        If g_deductminbalheadmap.CreatedOn.HasValue Then

            If g_deductminbalheadmap.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_deductminbalheadmap.CreatedOn)
            End If
        End If

        If g_deductminbalheadmap.LastModifiedBy.HasValue Then

            If g_deductminbalheadmap.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_deductminbalheadmap.LastModifiedBy)
            End If
        End If

        If g_deductminbalheadmap.LastModifiedOn.HasValue Then

            If g_deductminbalheadmap.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_deductminbalheadmap.LastModifiedOn)
            End If
        End If

        If g_deductminbalheadmap.IncomeHeadId.HasValue Then

            If g_deductminbalheadmap.IncomeHeadId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IncomeHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("IncomeHeadId"), DbType.Int32, g_deductminbalheadmap.IncomeHeadId)
            End If
        End If

        If g_deductminbalheadmap.ChargesAmount.HasValue Then

            ' For amounts, Decimal.MinValue is the NULL sentinel. Any other value, including zero
            ' or negatives, is written as given.
            If g_deductminbalheadmap.ChargesAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChargesAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChargesAmount"), DbType.Decimal, g_deductminbalheadmap.ChargesAmount)
            End If
        End If

        If g_deductminbalheadmap.MaxChargesAmount.HasValue Then

            If g_deductminbalheadmap.MaxChargesAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("MaxChargesAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("MaxChargesAmount"), DbType.Decimal, g_deductminbalheadmap.MaxChargesAmount)
            End If
        End If

        If g_deductminbalheadmap.NoOfWithCount.HasValue Then

            If g_deductminbalheadmap.NoOfWithCount.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NoOfWithCount"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("NoOfWithCount"), DbType.Int32, g_deductminbalheadmap.NoOfWithCount)
            End If
        End If

        If g_deductminbalheadmap.ChequeChargesAmount.HasValue Then

            If g_deductminbalheadmap.ChequeChargesAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeChargesAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeChargesAmount"), DbType.Decimal, g_deductminbalheadmap.ChequeChargesAmount)
            End If
        End If


        If String.IsNullOrEmpty(criteria) Then

            ' The key parameter is bound only on the primary-key path. With criteria, the WHERE
            ' text contains no placeholder, and the entity's key is ignored.
            db.AddInParameter(dbCommand, db.BuildParameterName("DeductMinBalHeadMapId"), DbType.Int32, g_deductminbalheadmap.DeductMinBalHeadMapId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the UPDATE changed. 0 means no row
                ' matched the key or criteria.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as in Insert: only a connection opened without a caller's
            ' transaction is closed here.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Deletion Method(s)"

    '''<Summary>
    ''' This method uses primary key field(s) in the where clause of the delete query being generated
    ''' </Summary>
    ''' <remarks>Delete operation will be performed on the basis of primary key(s).</remarks>
    Public Overloads Shared Function Delete(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap) As Integer
        ' Deletes the single row whose DeductMinBalHeadMapId equals the entity's key. Returns the
        ' number of rows removed.
        Return Delete(g_deductminbalheadmap, Nothing, Nothing, String.Empty)
    End Function

    '''<Summary>
    ''' This method uses primary key field(s) in the where clause of the delete query being generated
    ''' </Summary>
    ''' <remarks>Delete operation will be performed on the basis of primary key(s).</remarks>
    Public Overloads Shared Function Delete(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal transaction As DbTransaction) As Integer
        ' Primary-key delete inside the caller's transaction.
        Return Delete(g_deductminbalheadmap, Nothing, transaction, String.Empty)
    End Function

    '''<Summary>
    ''' This method uses primary key field(s) in the where clause of the delete query being generated
    ''' </Summary>
    ''' <remarks>Delete operation will be performed on the basis of primary key(s).</remarks>
    Public Overloads Shared Function Delete(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Primary-key delete with a transaction and an explicit connection string name.
        Return Delete(g_deductminbalheadmap, Nothing, transaction, connectionStringName)
    End Function

    '''<Summary>
    ''' This method uses criteria parameter in the where clause of the delete query being generated
    ''' </Summary>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        ' Criteria-only delete passes Nothing as the entity. The criteria must therefore be
        ' non-empty, or the base method reads the key from a Nothing entity and fails.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    '''<Summary>
    ''' This method uses criteria parameter in the where clause of the delete query being generated
    ''' </Summary>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        ' Criteria delete against a named connection string.
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    '''<Summary>
    '''This method uses criteria parameter in the where clause of the delete query being generated
    '''</Summary>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Criteria delete inside the caller's transaction.
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ' /// <summary>
    '/// This method uses criteria parameter in the where clause of the delete query being generated
    '/// </summary>
    '/// <param name="criteria"></param>
    '/// <param name="transaction"></param>
    '/// <param name="connectionStringName"></param>
    Public Overloads Shared Function Delete(ByVal g_deductminbalheadmap As g_DeductMinBalHeadMap, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' The entity is read only when criteria is empty. With criteria, every matching row is
        ' removed and the entity argument may be Nothing.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim deleteQuery As New StringBuilder

        ' AppendFormat is given no arguments here, so the text is appended unchanged.
        deleteQuery.AppendFormat("delete from g_DeductMinBalHeadMap")

        If String.IsNullOrEmpty(criteria) Then

            deleteQuery.AppendFormat(" where DeductMinBalHeadMapId =  {0}", db.BuildParameterName("DeductMinBalHeadMapId"))
        Else
            ' The criteria goes into the SQL verbatim, the same as in Update, and must be a
            ' complete WHERE condition.
            deleteQuery.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(deleteQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            ' Binds the key that the primary-key WHERE clause refers to. This step is skipped on
            ' the criteria path, whose text has no placeholder.
            db.AddInParameter(dbCommand, db.BuildParameterName("DeductMinBalHeadMapId"), DbType.Int32, g_deductminbalheadmap.DeductMinBalHeadMapId)

        End If

        Try
            If transaction Is Nothing Then
                ' Returns the count of deleted rows. A key that does not exist gives 0 rather than
                ' an error.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Connection closing follows the same rule as Insert and Update.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Select Method(s)"

    '<Summary>
    '"Select operation will be performed on the basis of criteria passed as string parameter.
    '</Summary>
    Public Shared Function [Retrieve](ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_DeductMinBalHeadMap)
        ' Every column is selected, and BuildList reads each expected column by name. A table
        ' missing any of those columns fails during reading, not at query time.
        Dim selectQuery As String = "select * from g_DeductMinBalHeadMap"

        If String.IsNullOrEmpty(criteria) = False Then
            ' The criteria is concatenated as raw SQL. An empty or Nothing criteria returns the
            ' whole table.
            selectQuery += " where " + criteria
        End If

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' The reader comes from the Database object with plain SQL text. BuildList consumes it
            ' fully before the Finally block closes it.
            dataReader = db.ExecuteReader(CommandType.Text, selectQuery)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing the reader also releases the connection it holds. That is why the reader is
            ' closed even when BuildList throws part-way through.
            If (Not dataReader Is Nothing) AndAlso (dataReader.IsClosed = False) Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function [Retrieve]() As List(Of g_DeductMinBalHeadMap)
        ' Returns every row of the table, using the default connection string.
        Return [Retrieve](String.Empty, String.Empty)
    End Function

    '<Summary>
    '"Select operation will be performed on the basis of criteria passed as string parameter.
    '</Summary>
    Public Shared Function [Retrieve](ByVal criteria As String) As List(Of g_DeductMinBalHeadMap)
        ' Criteria select on the default connection string.
        Return [Retrieve](criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Selects a single record from the table.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal deductminbalheadmapid As Int32, ByVal connectionStringName As String) As g_DeductMinBalHeadMap
        ' The integer key is formatted into the criteria text, so key 42 becomes
        ' "DeductMinBalHeadMapId = 42". That text is then run through the general Retrieve.
        Dim g_deductminbalheadmapList As List(Of g_DeductMinBalHeadMap) = [Retrieve](String.Format("DeductMinBalHeadMapId = {0}", deductminbalheadmapid), connectionStringName)
        ' Returns Nothing when no row has the key. Otherwise it returns the first row in reader
        ' order.
        If g_deductminbalheadmapList.Count = 0 Then
            Return Nothing
        End If

        Return g_deductminbalheadmapList(0)
    End Function

    ''' <summary>
    ''' Selects a single record from the table.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal deductminbalheadmapid As Int32) As g_DeductMinBalHeadMap
        ' Key lookup on the default connection string.
        Return RetrieveByKey(deductminbalheadmapid, String.Empty)
    End Function

#End Region

#Region "Build() Method(s)"

    '/// <summary>
    '/// Builds g_DeductMinBalHeadMap objects from the data reader.
    '/// </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of g_DeductMinBalHeadMap)

        ' Reads every remaining row from the open reader into a new entity each, in reader order.
        ' It does not close the reader; Retrieve owns it.
        Dim g_deductminbalheadmapList As List(Of g_DeductMinBalHeadMap) = New List(Of g_DeductMinBalHeadMap)

        While dataReader.Read()
            Dim g_deductminbalheadmap As g_DeductMinBalHeadMap = New g_DeductMinBalHeadMap()
            ' A column that is NULL leaves the property at whatever the g_DeductMinBalHeadMap
            ' constructor set. Non-null values are converted with CType to the CLR type shown.
            If Not IsDBNull(dataReader("DeductMinBalHeadMapId")) Then g_deductminbalheadmap.DeductMinBalHeadMapId = CType(dataReader("DeductMinBalHeadMapId"), Int32)
            If Not IsDBNull(dataReader("AccountHeadId")) Then g_deductminbalheadmap.AccountHeadId = CType(dataReader("AccountHeadId"), Int32)
            If Not IsDBNull(dataReader("CreatedBy")) Then g_deductminbalheadmap.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            If Not IsDBNull(dataReader("CreatedOn")) Then g_deductminbalheadmap.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then g_deductminbalheadmap.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then g_deductminbalheadmap.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            If Not IsDBNull(dataReader("IncomeHeadId")) Then g_deductminbalheadmap.IncomeHeadId = CType(dataReader("IncomeHeadId"), Int32)
            If Not IsDBNull(dataReader("ChargesAmount")) Then g_deductminbalheadmap.ChargesAmount = CType(dataReader("ChargesAmount"), Decimal)
            If Not IsDBNull(dataReader("MaxChargesAmount")) Then g_deductminbalheadmap.MaxChargesAmount = CType(dataReader("MaxChargesAmount"), Decimal)
            If Not IsDBNull(dataReader("NoOfWithCount")) Then g_deductminbalheadmap.NoOfWithCount = CType(dataReader("NoOfWithCount"), Int32)
            If Not IsDBNull(dataReader("ChequeChargesAmount")) Then g_deductminbalheadmap.ChequeChargesAmount = CType(dataReader("ChequeChargesAmount"), Decimal)
            ' Each row's entity is added as soon as it is filled, so the list order follows the
            ' query's row order.
            g_deductminbalheadmapList.Add(g_deductminbalheadmap)
        End While

        Return g_deductminbalheadmapList

    End Function

#End Region

    ''' <summary>
    ''' Converts a DataTable into entities by matching public property names to column names through
    ''' reflection. Unlike BuildList, it copies values without any type conversion.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_DeductMinBalHeadMap)
        ' An empty table returns Nothing, not an empty list, so callers must check for Nothing
        ' before using the result.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim g_deductminbalheadmapList As List(Of g_DeductMinBalHeadMap) = New List(Of g_DeductMinBalHeadMap)
        Dim dr As DataRow
        Dim g_deductminbalheadmap As New g_DeductMinBalHeadMap()
        Dim obj As Object = g_deductminbalheadmap

        Dim columnsName As System.Reflection.PropertyInfo()
        ' The property list is read once from the entity type and reused for every row. This costs
        ' one reflection call per conversion rather than one per row.
        columnsName = obj.GetType().GetProperties()
        Dim dataProperty As System.Reflection.PropertyInfo

        For counter As Integer = 0 To dt.Rows.Count - 1

            dr = dt.Rows(counter)

            g_deductminbalheadmap = New g_DeductMinBalHeadMap()

            For Each dataProperty In columnsName

                ' Each public property must have a column of the same name in the table, or the
                ' lookup by name throws. DBNull becomes Nothing, which leaves a Nullable property
                ' without a value.
                If dr(dataProperty.Name) Is DBNull.Value Then
                    dataProperty.SetValue(g_deductminbalheadmap, Nothing, Nothing)
                Else
                    ' The raw column value is assigned directly. The column's type must therefore
                    ' be assignable to the property's type, for example Int32 into Nullable(Of
                    ' Int32), or SetValue throws.
                    dataProperty.SetValue(g_deductminbalheadmap, dr(dataProperty.Name), Nothing)
                End If

            Next

            ' A fresh entity is created for each row before this add, so no two list entries share
            ' an instance.
            g_deductminbalheadmapList.Add(g_deductminbalheadmap)
        Next

        g_deductminbalheadmap = Nothing
        columnsName = Nothing
        obj = Nothing

        Return g_deductminbalheadmapList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the list's element type, and one
    ''' row per entity.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal g_deductminbalheadmapList As List(Of g_DeductMinBalHeadMap)) As DataTable
        ' An empty list returns Nothing instead of an empty table. A Nothing list fails on the
        ' Count check.
        If g_deductminbalheadmapList.Count = 0 Then
            Return Nothing
        End If

        ' Columns come from the first element's runtime type, and the same property list is used
        ' to read every element.
        Dim columnsName As System.Reflection.PropertyInfo() = g_deductminbalheadmapList(0).GetType().GetProperties()

        Dim dt As New DataTable()
        Dim counter As Integer = 0

        For counter = 0 To columnsName.Length - 1

            Dim dataColumn As System.Reflection.PropertyInfo = columnsName(counter)

            ' Generic property types such as Nullable(Of Int32) cannot serve directly as a
            ' DataColumn type. So the type argument is extracted from the type's name instead.
            If dataColumn.PropertyType.IsGenericType Then

                ' Trace: "System.Nullable`1[System.Int32]" becomes "[System.Int32]" after
                ' Substring from "[". Removing the brackets leaves "System.Int32", which
                ' Type.GetType resolves with throwOnError False and ignoreCase True.
                dt.Columns.Add(New DataColumn(dataColumn.Name, Type.[GetType](dataColumn.PropertyType.ToString().Substring(dataColumn.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' A non-generic property type is used as the column type unchanged.
                dt.Columns.Add(New DataColumn(dataColumn.Name, dataColumn.PropertyType))

            End If
        Next

        Dim dr As DataRow
        Dim g_deductminbalheadmap As g_DeductMinBalHeadMap
        counter = 0

        ' Rows are added in list order, with one DataRow per entity.
        While counter < g_deductminbalheadmapList.Count
            g_deductminbalheadmap = g_deductminbalheadmapList(counter)
            dr = dt.NewRow()

            For Each columnName As System.Reflection.PropertyInfo In columnsName

                ' A property that returns Nothing, including a Nullable with no value once boxed,
                ' is stored as DBNull.Value. A DataColumn cannot hold Nothing.
                If columnName.GetValue(g_deductminbalheadmap, Nothing) Is Nothing Then

                    dr(columnName.Name) = DBNull.Value
                Else
                    dr(columnName.Name) = columnName.GetValue(g_deductminbalheadmap, Nothing)
                End If

            Next

            ' The row is added only after every column has been filled, so the table never holds a
            ' partly filled row.
            dt.Rows.Add(dr)
            counter += 1
        End While

        dr = Nothing
        columnsName = Nothing

        Return dt

    End Function

End Class
End Namespace
