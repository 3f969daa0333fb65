Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection

Namespace DataAccessLayer
''' <summary>
''' Static data-access class for the c_Priority table. Each public overload fills in defaults and
''' calls one full Insert, Update, Delete or Retrieve worker. That worker picks a database by
''' connection-string name, builds SQL text with named parameters, and runs it either alone or
''' inside the caller's DbTransaction. No state is kept between calls. The last two helpers convert
''' between c_Priority lists and DataTables by reflection over the model's public properties.
''' </summary>
Public Class c_PriorityDalc

#Region "Insert Overloads"

    ''' <summary>
    ''' The convenience overloads fill in missing arguments and delegate to the four-argument
    ''' Insert. An empty connection-string name means the ConfigManager default, and a Nothing
    ''' transaction runs the statement on its own connection.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal c_priority As Pelravia.Bank.Model.c_Priority)

        ' CType on Nothing gives the argument the DbTransaction type, so overload resolution
        ' cannot confuse it with a String parameter. The literal Nothing passed for the ByRef id
        ' becomes a temporary, so the generated key is discarded here.
        Insert(c_priority, CType(Nothing, DbTransaction), String.Empty, Nothing)

    End Sub

    Public Overloads Shared Sub Insert(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal connectionStringName As String)

        Insert(c_priority, CType(Nothing, DbTransaction), connectionStringName, Nothing)

    End Sub

    ''' <summary>
    ''' Overloads with a ByRef PriorityId write the database-assigned identity into the caller's
    ''' variable once the insert succeeds.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByRef PriorityId As Integer)

        Insert(c_priority, CType(Nothing, DbTransaction), String.Empty, PriorityId)

    End Sub

    Public Overloads Shared Sub Insert(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal connectionStringName As String, ByRef PriorityId As Integer)

        Insert(c_priority, CType(Nothing, DbTransaction), connectionStringName, PriorityId)

    End Sub

    Public Overloads Shared Sub Insert(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal transaction As DbTransaction, ByRef PriorityId As Integer)

        Insert(c_priority, transaction, String.Empty, PriorityId)

    End Sub

    Public Overloads Shared Sub Insert(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Insert(c_priority, transaction, connectionStringName, Nothing)

    End Sub

    Public Overloads Shared Sub Insert(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal transaction As DbTransaction)

        Insert(c_priority, transaction, String.Empty, Nothing)

    End Sub

    ''' <summary>
    ''' Inserts one row with all eight non-key columns, writing NULL for any unset value, and
    ''' returns the new key through PriorityId. PriorityId itself is not sent, so any value already
    ''' in c_priority.PriorityId has no effect on the row.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PriorityId As Integer)

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into c_Priority(")
        ' The column list is positional, so its order must match the order of the placeholders
        ' appended below.
        sqlCommand.Append("[ParentPriorityId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [PriorityName], [PrintOrder], [ShowInReport]")
        sqlCommand.Append(") values( ")
        ' The same BuildParameterName call is used when the parameters are added, so the names in
        ' the SQL text and in the parameter collection agree.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ParentPriorityId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PriorityName"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PrintOrder"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ShowInReport"))
        sqlCommand.Append(")")
        ' Running scope_identity() in the same batch makes ExecuteScalar return the identity this
        ' insert created. On SQL Server that arrives as a Decimal, which the CType below converts
        ' to Integer.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        Dim objParam As Object
        ' Each nullable property is sent as its value when HasValue is true and as DBNull.Value
        ' otherwise, since DBNull.Value is how ADO.NET parameters carry SQL NULL.
        If c_priority.ParentPriorityId.HasValue Then
            objParam = c_priority.ParentPriorityId
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ParentPriorityId"), DbType.Int32, objParam)
        If c_priority.CreatedBy.HasValue Then
            objParam = c_priority.CreatedBy
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objParam)
        ' A date equal to DateTime.MinValue is treated as missing and stored as NULL, not as that
        ' date.
        If c_priority.CreatedOn.HasValue AndAlso c_priority.CreatedOn.Value <> DateTime.MinValue Then
            objParam = c_priority.CreatedOn
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objParam)
        If c_priority.LastModifiedBy.HasValue Then
            objParam = c_priority.LastModifiedBy
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objParam)
        If c_priority.LastModifiedOn.HasValue AndAlso c_priority.LastModifiedOn.Value <> DateTime.MinValue Then
            objParam = c_priority.LastModifiedOn
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objParam)
        ' PriorityName is a String, so Nothing rather than HasValue marks it unset; an empty
        ' string is inserted as an empty string.
        If (c_priority.PriorityName IsNot Nothing) Then
            objParam = c_priority.PriorityName
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PriorityName"), DbType.String, objParam)
        If c_priority.PrintOrder.HasValue Then
            objParam = c_priority.PrintOrder
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PrintOrder"), DbType.Int32, objParam)
        If c_priority.ShowInReport.HasValue Then
            objParam = c_priority.ShowInReport
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ShowInReport"), DbType.Boolean, objParam)

        ' Without a transaction, the Database opens and closes its own connection. With one, the
        ' command joins the transaction's connection, and commit or rollback stays with the
        ' caller.
        Try
            If transaction Is Nothing Then
                PriorityId = CType(db.ExecuteScalar(dbCommand), Integer)
            Else
                PriorityId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A transaction's connection
            ' is left open so the caller can keep working in it. The Nothing and State checks let
            ' this Finally run harmlessly when no open connection is attached.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso _
                dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region "Update Overloads"

    ''' <summary>
    ''' Overloads without criteria update the single row whose PriorityId equals the object's key.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal c_priority As Pelravia.Bank.Model.c_Priority) As Integer

        Return Update(c_priority, Nothing, CType(Nothing, DbTransaction), String.Empty)

    End Function

    Public Overloads Shared Function Update(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal transaction As DbTransaction) As Integer

        Return Update(c_priority, Nothing, transaction, String.Empty)

    End Function

    Public Overloads Shared Function Update(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(c_priority, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Supplied criteria replaces the key match as the WHERE clause, so one call can change many
    ''' rows to the same values.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal criteria As String) As Integer

        Return Update(c_priority, criteria, CType(Nothing, DbTransaction), String.Empty)

    End Function

    Public Overloads Shared Function Update(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(c_priority, criteria, CType(Nothing, DbTransaction), connectionStringName)

    End Function

    Public Overloads Shared Function Update(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(c_priority, criteria, transaction, String.Empty)

    End Function

    Public Overloads Shared Function Update(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        ' Only "column = parameter" pairs go in first. The "update c_Priority set " prefix is
        ' inserted afterwards so that the length test below can tell whether any column was
        ' chosen.
        Dim sqlCommand As New StringBuilder
        If c_priority.ParentPriorityId.HasValue Then
            ' A comma is written only when the buffer already holds a pair, so the first chosen
            ' column has no leading separator.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("ParentPriorityId = {0}", db.BuildParameterName("ParentPriorityId"))
        End If
        If c_priority.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If c_priority.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If c_priority.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If c_priority.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If (c_priority.PriorityName IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("PriorityName = {0}", db.BuildParameterName("PriorityName"))
        End If
        If c_priority.PrintOrder.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("PrintOrder = {0}", db.BuildParameterName("PrintOrder"))
        End If
        If c_priority.ShowInReport.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("ShowInReport = {0}", db.BuildParameterName("ShowInReport"))
        End If

        ' With no property set there is nothing to update, so the method returns 0 without opening
        ' a connection or checking that the row exists.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat("  where  PriorityId = {0}", db.BuildParameterName("PriorityId"))
        Else
            ' The criteria text is appended as-is with no parameters, so it must be a complete
            ' predicate written against c_Priority's column names.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update c_Priority set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Parameters are added under the same conditions that built the SET list, so each
        ' placeholder receives exactly one parameter. Integer.MinValue, or Date.MinValue for
        ' dates, means "set this column to NULL": ParentPriorityId = Integer.MinValue produces
        ' "ParentPriorityId = @ParentPriorityId" bound to DBNull.
        If c_priority.ParentPriorityId.HasValue Then
            If c_priority.ParentPriorityId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ParentPriorityId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ParentPriorityId"), DbType.Int32, c_priority.ParentPriorityId)
            End If
        End If
        If c_priority.CreatedBy.HasValue Then
            If c_priority.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_priority.CreatedBy)
            End If
        End If
        If c_priority.CreatedOn.HasValue Then
            If c_priority.CreatedOn.Value = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_priority.CreatedOn)
            End If
        End If
        If c_priority.LastModifiedBy.HasValue Then
            If c_priority.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_priority.LastModifiedBy)
            End If
        End If
        If c_priority.LastModifiedOn.HasValue Then
            If c_priority.LastModifiedOn.Value = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_priority.LastModifiedOn)
            End If
        End If
        ' PriorityName and ShowInReport have no such marker. An unset value skips the column, so
        ' Update can change these two but cannot clear them to NULL.
        If (c_priority.PriorityName IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PriorityName"), DbType.String, c_priority.PriorityName)
        End If
        If c_priority.PrintOrder.HasValue Then
            If c_priority.PrintOrder.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PrintOrder"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PrintOrder"), DbType.Int32, c_priority.PrintOrder)
            End If
        End If
        If c_priority.ShowInReport.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ShowInReport"), DbType.Boolean, c_priority.ShowInReport)
        End If

        ' The key parameter exists only when the default key WHERE clause is in the text; with
        ' caller criteria there is no placeholder for it.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PriorityId"), DbType.Int32, c_priority.PriorityId)
        End If

        Dim rowsAffected As Integer

        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso _
                dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        ' A result of 0 means no row matched the WHERE clause, or that the early exit above found
        ' nothing to set.
        Return rowsAffected

    End Function

#End Region

#Region "Delete Overloads"

    ''' <summary>
    ''' Overloads taking an object delete by its PriorityId. Those taking only criteria pass Nothing
    ''' for the object and use the criteria as the WHERE clause.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal c_priority As Pelravia.Bank.Model.c_Priority) As Integer

        Return Delete(c_priority, Nothing, CType(Nothing, DbTransaction), String.Empty)

    End Function

    Public Overloads Shared Function Delete(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal transaction As DbTransaction) As Integer

        Return Delete(c_priority, Nothing, transaction, String.Empty)

    End Function

    Public Overloads Shared Function Delete(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(c_priority, Nothing, transaction, connectionStringName)

    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

        Return Delete(Nothing, criteria, CType(Nothing, DbTransaction), String.Empty)

    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, CType(Nothing, DbTransaction), connectionStringName)

    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes by key when criteria is empty and by the criteria text otherwise, returning the
    ''' number of rows removed. With empty criteria, c_priority must not be Nothing, because its
    ''' PriorityId supplies the only parameter.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal c_priority As Pelravia.Bank.Model.c_Priority, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from c_Priority")
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat(" where PriorityId =  {0}", db.BuildParameterName("PriorityId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' This mirrors the WHERE choice above, so the key parameter is bound only when its
        ' placeholder is present.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PriorityId"), DbType.Int32, c_priority.PriorityId)
        End If

        Dim rowsAffected As Integer

        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso _
                dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        Return rowsAffected

    End Function

#End Region

#Region "Retrieve Overloads"

    ''' <summary>
    ''' Selects every column of c_Priority, filtered by an optional caller-written predicate, and
    ''' maps the rows through BuildList. Empty criteria returns the whole table, in no guaranteed
    ''' order, since there is no ORDER BY.
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.c_Priority)

        Dim sqlCommand As String = "select * from c_Priority"

        If (Not String.IsNullOrEmpty(criteria)) Then
            sqlCommand += (" where " + criteria)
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

            ' The Finally still runs after this Return, but only once BuildList has consumed every
            ' row, so the list is complete before the reader closes.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The Nothing check covers a failure inside ExecuteReader, where no reader exists to
            ' close.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try

    End Function

    Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.c_Priority)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.c_Priority)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Fetches one row by formatting the key into criteria, e.g. 42 becomes "PriorityId = 42". It
    ''' returns Nothing when no row has that key.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal priorityid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.c_Priority

        Dim c_priorityList As List(Of Pelravia.Bank.Model.c_Priority) = Retrieve(String.Format("PriorityId = {0}", priorityid), connectionStringName)

        If (c_priorityList.Count = 0) Then Return Nothing

        Return c_priorityList(0)

    End Function

    Public Overloads Shared Function RetrieveByKey(ByVal priorityid As Integer) As Pelravia.Bank.Model.c_Priority

        Return RetrieveByKey(priorityid, String.Empty)

    End Function

#End Region

#Region "Utility Functions"

    ''' <summary>
    ''' Turns each remaining reader row into a c_Priority, in reader order. All nine columns are
    ''' looked up by name, so the result set must contain every one of them. A NULL column leaves
    ''' its property at the default, which for the nullable properties means no value.
    ''' </summary>
    Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.c_Priority)

        Dim c_priorityList As New List(Of Pelravia.Bank.Model.c_Priority)
        Dim c_priority As Pelravia.Bank.Model.c_Priority

        While dataReader.Read()
            c_priority = New Pelravia.Bank.Model.c_Priority
            If Not IsDBNull(dataReader("PriorityId")) Then _
                c_priority.PriorityId = CType(dataReader("PriorityId"), Integer)
            If Not IsDBNull(dataReader("ParentPriorityId")) Then _
                c_priority.ParentPriorityId = CType(dataReader("ParentPriorityId"), Integer)
            If Not IsDBNull(dataReader("CreatedBy")) Then _
                c_priority.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then _
                c_priority.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then _
                c_priority.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then _
                c_priority.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            If Not IsDBNull(dataReader("PriorityName")) Then _
                c_priority.PriorityName = CType(dataReader("PriorityName"), String)
            If Not IsDBNull(dataReader("PrintOrder")) Then _
                c_priority.PrintOrder = CType(dataReader("PrintOrder"), Integer)
            If Not IsDBNull(dataReader("ShowInReport")) Then _
                c_priority.ShowInReport = CType(dataReader("ShowInReport"), Boolean)
            ' A fresh object is created for each row, so list entries never share an instance.
            c_priorityList.Add(c_priority)
        End While

        Return c_priorityList

    End Function

#End Region

#Region "Retrieve/Build Method Based On Gridview Object"

    ''' <summary>
    ''' Builds C_Priority objects list from the supplied DataTable.
    ''' </summary>
    ''' <param name="dt">The DataTable to be used for building the list of C_Priority object</param>
    ''' <returns>A list of C_Priority objects</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.c_Priority)

        ' An empty table returns Nothing rather than an empty list, so callers must test for
        ' Nothing.
        If (dt.Rows.Count = 0) Then Return Nothing

        Dim c_priorityList As List(Of Pelravia.Bank.Model.c_Priority) = New List(Of Pelravia.Bank.Model.c_Priority)

        ' This first instance only supplies the property list; the loop replaces it for every row.
        Dim c_priorityClass As Pelravia.Bank.Model.c_Priority = New Pelravia.Bank.Model.c_Priority()

        Dim props As PropertyInfo() = c_priorityClass.GetType().GetProperties()

        Dim dr As DataRow

        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            c_priorityClass = New Pelravia.Bank.Model.c_Priority()
            ' Every public property is filled from the column with the same name. The table
            ' therefore needs a column per property, and the DataRow indexer throws
            ' ArgumentException for an absent name. Cell values must also be assignable to the
            ' property types, because SetValue does not convert between unrelated types.
            For Each prop As PropertyInfo In props
                ' A DBNull cell becomes Nothing, which leaves a nullable property without a value
                ' and a String property as Nothing.
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(c_priorityClass, Nothing, Nothing)
                Else
                    prop.SetValue(c_priorityClass, dr(prop.Name), Nothing)
                End If
            Next
            c_priorityList.Add(c_priorityClass)
        Next

        'Resetting the Objects
        c_priorityClass = Nothing
        props = Nothing
        Return c_priorityList

    End Function

    ''' <summary>
    ''' Builds DataTable from the supplied list of C_Priority objects.
    ''' </summary>
    ''' <param name="c_priorityList">The list of C_Priority object which will be used for building DataTable</param>
    ''' <returns>A DataTable of C_Priority objects</returns>
    Public Shared Function ToDataTable(ByVal c_priorityList As List(Of Pelravia.Bank.Model.c_Priority)) As DataTable

        ' Like ToListOfObjects, an empty list returns Nothing, not an empty table.
        If (c_priorityList.Count = 0) Then Return Nothing

        ' Columns come from the first element's runtime type, so every element is expected to
        ' share it.
        Dim props As PropertyInfo() = c_priorityList(0).GetType().GetProperties()

        Dim dt As DataTable = New DataTable()

        Dim prop As PropertyInfo = Nothing

        For i As Integer = 0 To props.Length - 1
            prop = props(i)
            ' DataColumn does not accept Nullable(Of T), so generic properties use the type
            ' argument taken from the type's name. For Nullable(Of Integer), ToString gives
            ' "System.Nullable`1[System.Int32]". The substring from "[" is "[System.Int32]", and
            ' removing the brackets leaves "System.Int32". Type.GetType then resolves that name
            ' case-insensitively without throwing.
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next

        Dim dr As DataRow = Nothing

        Dim c_priority As Pelravia.Bank.Model.c_Priority = Nothing

        For j As Integer = 0 To c_priorityList.Count - 1
            c_priority = c_priorityList(j)
            dr = dt.NewRow()
            For Each prop In props
                ' A property returning Nothing, including a nullable without a value, is stored as
                ' DBNull.Value, which is how DataRow represents a missing cell.
                If prop.GetValue(c_priority, Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(c_priority, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next

        'Resetting the Objects
        dr = Nothing
        prop = Nothing
        props = Nothing
        Return dt

    End Function

#End Region

End Class
End Namespace
