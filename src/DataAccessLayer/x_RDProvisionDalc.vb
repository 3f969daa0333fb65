Imports System.Data.Common
Imports System.Reflection
Imports System.Text

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Static data access for the x_RDProvision table. Each public method picks a Database from the
''' named connection string, or from ConfigManager.ConnectionStringName when the name is null or
''' empty. It then builds a SQL text command with named parameters and runs it either on its own
''' connection or inside a DbTransaction the caller supplies. Retrieve and RetrieveByKey pass rows
''' through BuildList, while ToListOfObjects and ToDataTable use reflection to convert between
''' DataTable rows and x_RDProvision objects.
''' </summary>
Public Class x_RDProvisionDalc

#Region "CRUD Methods"

  ''' <summary>
  ''' The overloads through the next six all forward to the four-argument Insert, filling in Nothing
  ''' for the transaction and String.Empty for the connection name. Those without a ByRef id declare
  ''' a local variable that receives the new key, which is then dropped.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_rdprovision As x_RDProvision)
    Dim RdProvisionId As Integer
    Insert(x_rdprovision, Nothing, String.Empty, RdProvisionId)
  End Sub

  Public Shared Sub Insert(ByVal x_rdprovision As x_RDProvision, ByVal connectionStringName As String)
    Dim RdProvisionId As Integer
    Insert(x_rdprovision, Nothing, connectionStringName, RdProvisionId)
  End Sub

  Public Shared Sub Insert(ByVal x_rdprovision As x_RDProvision, ByRef RdProvisionId As Integer)
    Insert(x_rdprovision, Nothing, String.Empty, RdProvisionId)
  End Sub

  Public Shared Sub Insert(ByVal x_rdprovision As x_RDProvision, ByVal connectionStringName As String, ByRef RdProvisionId As Integer)
    Insert(x_rdprovision, Nothing, connectionStringName, RdProvisionId)
  End Sub

  Public Shared Sub Insert(ByVal x_rdprovision As x_RDProvision, ByVal transaction As DbTransaction, ByRef RdProvisionId As Integer)
    Insert(x_rdprovision, transaction, String.Empty, RdProvisionId)
  End Sub

  Public Shared Sub Insert(ByVal x_rdprovision As x_RDProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
    Dim RdProvisionId As Integer
    Insert(x_rdprovision, transaction, connectionStringName, RdProvisionId)
  End Sub

  Public Shared Sub Insert(ByVal x_rdprovision As x_RDProvision, ByVal transaction As DbTransaction)
    Dim RdProvisionId As Integer
    Insert(x_rdprovision, transaction, String.Empty, RdProvisionId)
  End Sub

  ''' <summary>
  ''' Inserts one row and hands back its new key through RdProvisionId. The column list leaves out
  ''' RdProvisionId, so the database generates the key and the object's own RdProvisionId is
  ''' ignored. Any property without a value is sent as DBNull. When a transaction is passed, the
  ''' command runs on it and its connection is left open for the caller to commit and close.
  ''' </summary>
  Public Shared Sub Insert(ByVal x_rdprovision As x_RDProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RdProvisionId As Integer)

    Dim db As Database
    ' A null name and an empty name both fall back to the default name held by
    ' ConfigManager.ConnectionStringName.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim cmd As DbCommand
    Dim sql As StringBuilder = New StringBuilder()
    Dim val As Object
    sql.Append("insert into x_RDProvision(")

    sql.Append("[AccountHeadId], [AccountId], [Interest], [ToDate], [PostInterest], [Posted], [PostingType]")

    sql.Append(") values( ")

    ' BuildParameterName produces the provider-specific token for each name. The placeholders here
    ' and the AddInParameter calls below are matched by those same tokens, so a rename must be
    ' made in both places.
    sql.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
    sql.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
    sql.AppendFormat(", {0}", db.BuildParameterName("Interest"))
    sql.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
    sql.AppendFormat(", {0}", db.BuildParameterName("PostInterest"))
    sql.AppendFormat(", {0}", db.BuildParameterName("Posted"))
    sql.AppendFormat(", {0}", db.BuildParameterName("PostingType"))

    sql.Append(")")

    ' The trailing scope_identity() makes the new identity value the first column of the first
    ' row, which is what ExecuteScalar returns. CInt then turns that value into an Integer.
    sql.Append(" select scope_identity()")

    cmd = db.GetSqlStringCommand(sql.ToString())

    If x_rdprovision.AccountHeadId.HasValue Then
      val = x_rdprovision.AccountHeadId
    Else
      val = System.DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, val)

    If x_rdprovision.AccountId.HasValue Then
      val = x_rdprovision.AccountId
    Else
      val = System.DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, val)

    If x_rdprovision.Interest.HasValue Then
      val = x_rdprovision.Interest
    Else
      val = System.DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("Interest"), DbType.Decimal, val)

    ' Unlike the other columns, ToDate also treats DateTime.MinValue as "no date". A ToDate of
    ' MinValue is therefore stored as NULL rather than as that date.
    If x_rdprovision.ToDate.HasValue AndAlso x_rdprovision.ToDate.Value <> DateTime.MinValue Then
      val = x_rdprovision.ToDate
    Else
      val = System.DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, val)

    If x_rdprovision.PostInterest.HasValue Then
      val = x_rdprovision.PostInterest
    Else
      val = System.DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("PostInterest"), DbType.Boolean, val)

    If x_rdprovision.Posted.HasValue Then
      val = x_rdprovision.Posted
    Else
      val = System.DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("Posted"), DbType.Boolean, val)

    ' PostingType is a reference type, so a null check takes the place of HasValue. An empty
    ' string is sent as an empty string, not as NULL.
    If Not x_rdprovision.PostingType Is Nothing Then
      val = x_rdprovision.PostingType
    Else
      val = System.DBNull.Value
    End If
    db.AddInParameter(cmd, db.BuildParameterName("PostingType"), DbType.String, val)


    Try
      ' Without a transaction, ExecuteScalar gets its own connection from the Database. With a
      ' transaction, the command runs on that transaction's connection.
      If transaction Is Nothing Then
        RdProvisionId = CInt(db.ExecuteScalar(cmd))
      Else
        RdProvisionId = CInt(db.ExecuteScalar(cmd, transaction))
      End If
    Catch ex As Exception
      Throw ex
    Finally
      ' The close is skipped when a transaction was passed, so the caller's connection stays open
      ' for later commands in the same transaction.
      If transaction Is Nothing Then
        If Not cmd.Connection Is Nothing Then
          If cmd.Connection.State = ConnectionState.Open Then
            cmd.Connection.Close()
          End If
        End If
      End If
    End Try
  End Sub

  ''' <summary>
  ''' This overload and the next five forward to the four-argument Update. The ones without criteria
  ''' update the single row whose RdProvisionId matches the object's.
  ''' </summary>
  Public Shared Function Update(ByVal x_rdprovision As x_RDProvision) As Int32
    Update = Update(x_rdprovision, Nothing, Nothing, String.Empty)
  End Function 'Update

  Public Shared Function Update(ByVal x_rdprovision As x_RDProvision, ByVal transaction As DbTransaction) As Int32
    Update = Update(x_rdprovision, Nothing, transaction, String.Empty)
  End Function 'Update

  Public Shared Function Update(ByVal x_rdprovision As x_RDProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
    Update = Update(x_rdprovision, Nothing, transaction, connectionStringName)
  End Function 'Update

  Public Shared Function Update(ByVal x_rdprovision As x_RDProvision, ByVal criteria As String) As Int32
    Update = Update(x_rdprovision, criteria, Nothing, String.Empty)
  End Function 'Update

  Public Shared Function Update(ByVal x_rdprovision As x_RDProvision, ByVal criteria As String, ByVal connectionStringName As String) As Int32
    Update = Update(x_rdprovision, criteria, Nothing, connectionStringName)
  End Function

  Public Shared Function Update(ByVal x_rdprovision As x_RDProvision, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
    Update = Update(x_rdprovision, criteria, transaction, String.Empty)
  End Function

  ''' <summary>
  ''' Builds the SET list only from fields that hold a value (non-null for PostingType), so
  ''' properties left unset do not touch their columns. Sentinel values turn a set field into NULL:
  ''' Int32.MinValue for the two ids, Decimal.MinValue for Interest and DateTime.MinValue for
  ''' ToDate. For example, AccountId = Int32.MinValue and Posted = True, with nothing else set,
  ''' gives "update x_RDProvision set AccountId = p1, Posted = p2 where RdProvisionId = p3", with
  ''' AccountId bound to NULL. Returns the number of rows affected.
  ''' </summary>
  Public Shared Function Update(ByVal x_rdprovision As x_RDProvision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim cmd As DbCommand

    Dim sql As StringBuilder = New StringBuilder()

    If x_rdprovision.AccountHeadId.HasValue Then
      ' The comma goes in only when the builder already holds an assignment. This puts separators
      ' between fields and never before the first field present.
      If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
      sql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
    End If
    If x_rdprovision.AccountId.HasValue Then
      If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
      sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
    End If
    If x_rdprovision.Interest.HasValue Then
      If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
      sql.AppendFormat("Interest = {0}", db.BuildParameterName("Interest"))
    End If
    If x_rdprovision.ToDate.HasValue Then
      If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
      sql.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
    End If
    If x_rdprovision.PostInterest.HasValue Then
      If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
      sql.AppendFormat("PostInterest = {0}", db.BuildParameterName("PostInterest"))
    End If
    If x_rdprovision.Posted.HasValue Then
      If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
      sql.AppendFormat("Posted = {0}", db.BuildParameterName("Posted"))
    End If
    If Not x_rdprovision.PostingType Is Nothing Then
      If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
      sql.AppendFormat("PostingType = {0}", db.BuildParameterName("PostingType"))
    End If

    ' With no field set there is nothing to assign, so 0 is returned without touching the
    ' database, even when criteria was given.
    If sql.Length = 0 Then
        Return 0
    End If

    ' When criteria is given, it replaces the key filter and is appended word for word, so it must
    ' be a valid SQL condition on this table. The object's RdProvisionId is then ignored, and
    ' every matching row receives the same values.
    If String.IsNullOrEmpty(criteria) Then
      sql.AppendFormat("  where  RdProvisionId = {0}", db.BuildParameterName("RdProvisionId"))
    Else
      sql.AppendFormat(" where {0}", criteria)
    End If
    ' The "update ... set" prefix is inserted at position 0 only now, because the SET list had to
    ' be built first to detect the empty case above.
    sql.Insert(0, "update x_RDProvision set ")

    cmd = db.GetSqlStringCommand(sql.ToString())
    ' Each parameter is added under the same condition that put its placeholder into the SET list,
    ' so every placeholder gets exactly one value.
    If x_rdprovision.AccountHeadId.HasValue Then
      If x_rdprovision.AccountHeadId.Value = Int32.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_rdprovision.AccountHeadId)
      End If
    End If
    If x_rdprovision.AccountId.HasValue Then
      If x_rdprovision.AccountId.Value = Int32.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
      Else
        db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, x_rdprovision.AccountId)
      End If
    End If
    If x_rdprovision.Interest.HasValue Then
      If x_rdprovision.Interest.Value = Decimal.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("Interest"), DbType.Decimal, DBNull.Value)
      Else
        db.AddInParameter(cmd, db.BuildParameterName("Interest"), DbType.Decimal, x_rdprovision.Interest)
      End If
    End If
    If x_rdprovision.ToDate.HasValue Then
      If x_rdprovision.ToDate.Value = DateTime.MinValue Then
        db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
      Else
        db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, x_rdprovision.ToDate)
      End If
    End If
    ' The two Boolean fields and PostingType have no sentinel value, so this method cannot set
    ' those columns to NULL. It can only set a value or leave the column as it is.
    If x_rdprovision.PostInterest.HasValue Then
      db.AddInParameter(cmd, db.BuildParameterName("PostInterest"), DbType.Boolean, x_rdprovision.PostInterest)
    End If
    If x_rdprovision.Posted.HasValue Then
      db.AddInParameter(cmd, db.BuildParameterName("Posted"), DbType.Boolean, x_rdprovision.Posted)
    End If
    If Not x_rdprovision.PostingType Is Nothing Then
      db.AddInParameter(cmd, db.BuildParameterName("PostingType"), DbType.String, x_rdprovision.PostingType)
    End If
    ' The key parameter is bound only when the default where clause, which refers to it, was used.
    If String.IsNullOrEmpty(criteria) Then
      db.AddInParameter(cmd, db.BuildParameterName("RdProvisionId"), DbType.Int32, x_rdprovision.RdProvisionId)
    End If
    Try
      If transaction Is Nothing Then
        Update = db.ExecuteNonQuery(cmd)
      Else
        Update = db.ExecuteNonQuery(cmd, transaction)
      End If
    Catch ex As Exception
      Throw ex
    Finally
      If transaction Is Nothing Then
        If Not cmd.Connection Is Nothing Then
          If cmd.Connection.State = ConnectionState.Open Then
            cmd.Connection.Close()
          End If
        End If
      End If
    End Try

  End Function

  ''' <summary>
  ''' This overload and the next five forward to the four-argument Delete. The criteria-only
  ''' overloads pass Nothing for the object, so they need a non-empty criteria, because the key path
  ''' reads x_rdprovision.RdProvisionId.
  ''' </summary>
  Public Shared Function Delete(ByVal x_rdprovision As x_RDProvision) As Int32
    Delete = Delete(x_rdprovision, Nothing, Nothing, String.Empty)
  End Function 'Delete

  Public Shared Function Delete(ByVal x_rdprovision As x_RDProvision, ByVal transaction As DbTransaction) As Int32
    Delete = Delete(x_rdprovision, Nothing, transaction, String.Empty)
  End Function 'Delete

  Public Shared Function Delete(ByVal x_rdprovision As x_RDProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
    Delete = Delete(x_rdprovision, Nothing, transaction, connectionStringName)
  End Function 'Delete

  Public Shared Function Delete(ByVal criteria As String) As Int32
    Delete = Delete(Nothing, criteria, Nothing, String.Empty)
  End Function 'Delete

  Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
    Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
  End Function 'Delete

  Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
    Delete = Delete(Nothing, criteria, transaction, String.Empty)
  End Function

  ''' <summary>
  ''' Deletes either the one row whose RdProvisionId matches the object's or, when criteria is
  ''' given, every row that matches that condition. Returns the number of rows removed. Criteria is
  ''' appended word for word after "where", so it must be valid SQL for this table.
  ''' </summary>
  Public Shared Function Delete(ByVal x_rdprovision As x_RDProvision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim cmd As DbCommand

    Dim sql As StringBuilder = New StringBuilder()
    sql.AppendFormat("delete from x_RDProvision")
    If String.IsNullOrEmpty(criteria) Then
      sql.AppendFormat(" where RdProvisionId =  {0}", db.BuildParameterName("RdProvisionId"))
    Else
      sql.AppendFormat(" where {0}", criteria)
    End If
    cmd = db.GetSqlStringCommand(sql.ToString())
    ' This check repeats the earlier one, so the key parameter is added exactly when the statement
    ' contains its placeholder.
    If String.IsNullOrEmpty(criteria) Then
      db.AddInParameter(cmd, db.BuildParameterName("RdProvisionId"), DbType.Int32, x_rdprovision.RdProvisionId)
    End If
    Try
      If transaction Is Nothing Then
        Delete = db.ExecuteNonQuery(cmd)
      Else
        Delete = db.ExecuteNonQuery(cmd, transaction)
      End If
    Catch ex As Exception
      Throw ex
    Finally
      If transaction Is Nothing Then
        If Not cmd.Connection Is Nothing Then
          If cmd.Connection.State = ConnectionState.Open Then
            cmd.Connection.Close()
          End If
        End If
      End If
    End Try
  End Function

#End Region

#Region "Class Specific Methods"

  ''' <summary>
  ''' Selects every column of the table, filtered by criteria when one is given. A null or empty
  ''' criteria returns all rows. There is no transaction overload, so the read always goes through
  ''' the Database's own connection.
  ''' </summary>
  Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_RDProvision)

    Dim sql = "select * from x_RDProvision"
    If Not String.IsNullOrEmpty(criteria) Then
      sql += " where " + criteria
    End If

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim reader As DbDataReader = Nothing

    Try
      reader = db.ExecuteReader(CommandType.Text, sql)
      Retrieve = BuildList(reader)
    Catch ex As Exception
      Throw ex
    Finally
      ' The reader is closed whether BuildList finished or threw, and the IsClosed check avoids
      ' closing it twice.
      If Not reader Is Nothing Then
        If Not reader.IsClosed Then
          reader.Close()
        End If
      End If
    End Try
  End Function

  Public Shared Function Retrieve() As List(Of x_RDProvision)
    Retrieve = Retrieve(String.Empty, String.Empty)
  End Function 'Retrieve

  Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_RDProvision)
    Retrieve = Retrieve(criteria, String.Empty)
  End Function 'Retrieve

  ''' <summary>
  ''' Builds the key filter from the integer; for example, 42 gives "RdProvisionId = 42". Because
  ''' the value is an Int32, the formatted text holds only digits and possibly a minus sign. Returns
  ''' the first matching row, or Nothing when no row matches.
  ''' </summary>
  Public Shared Function RetrieveByKey(ByVal rdprovisionid As Int32, ByVal connectionStringName As String) As x_RDProvision
    Dim x_rdprovisionList As List(Of x_RDProvision) = Retrieve(String.Format("RdProvisionId = {0}", rdprovisionid), connectionStringName)

    If (x_rdprovisionList.Count = 0) Then
      RetrieveByKey = Nothing
    Else
      RetrieveByKey = x_rdprovisionList.Item(0)
    End If

  End Function

  Public Shared Function RetrieveByKey(ByVal rdprovisionid As Int32) As x_RDProvision
    RetrieveByKey = RetrieveByKey(rdprovisionid, String.Empty)
  End Function

  ''' <summary>
  ''' Turns each reader row into a new x_RDProvision, keeping the reader's order. Columns are looked
  ''' up by name, so the query must return all eight of them. A DBNull column leaves that property
  ''' at its default, which is Nothing for the nullable fields. Each assignment relies on implicit
  ''' conversion from Object to the property's type.
  ''' </summary>
  Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_RDProvision)

    Dim x_rdprovision As x_RDProvision
    Dim x_rdprovisionList As List(Of x_RDProvision) = New List(Of x_RDProvision)
    ' Read returns False once the rows are used up. An empty result therefore produces an empty
    ' list, never Nothing.
    Do While dataReader.Read()
      x_rdprovision = New x_RDProvision()

      If Not IsDBNull(dataReader("RdProvisionId")) Then
        x_rdprovision.RdProvisionId = dataReader("RdProvisionId")
      End If

      If Not IsDBNull(dataReader("AccountHeadId")) Then
        x_rdprovision.AccountHeadId = dataReader("AccountHeadId")
      End If

      If Not IsDBNull(dataReader("AccountId")) Then
        x_rdprovision.AccountId = dataReader("AccountId")
      End If

      If Not IsDBNull(dataReader("Interest")) Then
        x_rdprovision.Interest = dataReader("Interest")
      End If

      If Not IsDBNull(dataReader("ToDate")) Then
        x_rdprovision.ToDate = dataReader("ToDate")
      End If

      If Not IsDBNull(dataReader("PostInterest")) Then
        x_rdprovision.PostInterest = dataReader("PostInterest")
      End If

      If Not IsDBNull(dataReader("Posted")) Then
        x_rdprovision.Posted = dataReader("Posted")
      End If

      If Not IsDBNull(dataReader("PostingType")) Then
        x_rdprovision.PostingType = dataReader("PostingType")
      End If

      x_rdprovisionList.Add(x_rdprovision)
    Loop
    BuildList = x_rdprovisionList

  End Function

  ''' <summary>
  ''' Returns Nothing, not an empty list, when the table has no rows. Each public property of
  ''' x_RDProvision is read by name from the row, so dt must have a column for every property. A
  ''' DBNull cell sets that property to Nothing.
  ''' </summary>
  Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_RDProvision)
    If dt.Rows.Count = 0 Then
      Return Nothing
    End If
    Dim x_rdprovisionList As List(Of x_RDProvision) = New List(Of x_RDProvision)()
    Dim x_rdprovision As x_RDProvision = New x_RDProvision()
    ' The property list is read once from a throwaway instance and reused for every row, since all
    ' the rows map to the same type.
    Dim properties() As PropertyInfo = x_rdprovision.[GetType]().GetProperties()
    Dim dr As DataRow
    For i As Integer = 0 To dt.Rows.Count - 1
      dr = dt.Rows(i)
      x_rdprovision = New x_RDProvision
      For Each myPropertyInfo As PropertyInfo In properties
        If (dr(myPropertyInfo.Name) Is DBNull.Value) Then
          myPropertyInfo.SetValue(x_rdprovision, Nothing, Nothing)
        Else
          myPropertyInfo.SetValue(x_rdprovision, dr(myPropertyInfo.Name), Nothing)
        End If
      Next
      x_rdprovisionList.Add(x_rdprovision)
    Next
    x_rdprovision = Nothing
    properties = Nothing
    Return x_rdprovisionList
  End Function

  ''' <summary>
  ''' Returns Nothing for an empty list. The public properties of the first item's runtime type
  ''' define both the columns and their order, and every later item is read through those same
  ''' properties.
  ''' </summary>
  Public Shared Function ToDataTable(ByVal x_rdprovisionList As List(Of x_RDProvision)) As DataTable
    If x_rdprovisionList.Count = 0 Then
      Return Nothing
    End If
    Dim properties() As PropertyInfo = x_rdprovisionList.Item(0).[GetType]().GetProperties()
    Dim dt As DataTable = New DataTable()
    Dim dr As DataRow
    Dim i As Integer = 0
    While (i < properties.Length)
      Dim propInfo As PropertyInfo = properties(i)
      ' A DataColumn cannot have a Nullable type, so for generic property types the type argument
      ' is cut out of the type's name. For example, "System.Nullable`1[System.Int32]" becomes
      ' "System.Int32", which Type.GetType resolves without throwing and without regard to case.
      If propInfo.PropertyType.IsGenericType Then
        dt.Columns.Add(New DataColumn(propInfo.Name, Type.[GetType](propInfo.PropertyType.ToString().Substring(propInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
      Else
        dt.Columns.Add(New DataColumn(propInfo.Name, propInfo.PropertyType))
      End If
      i = (i + 1)
    End While
    i = 0
    While (i < x_rdprovisionList.Count)
      Dim x_rdprovision As x_RDProvision = x_rdprovisionList.Item(i)
      dr = dt.NewRow()
      For Each propInfo As PropertyInfo In properties
        ' A Nullable property with no value boxes to Nothing, so empty nullable fields and null
        ' strings alike become DBNull in the row.
        If propInfo.GetValue(x_rdprovision, Nothing) Is Nothing Then
          dr(propInfo.Name) = DBNull.Value
        Else
          dr(propInfo.Name) = propInfo.GetValue(x_rdprovision, Nothing)
        End If
      Next
      ' The row is added only after all its cells are filled, so the table holds one complete row
      ' per list item, in list order.
      dt.Rows.Add(dr)
      i = (i + 1)
    End While
    dr = Nothing
    properties = Nothing
    Return dt
  End Function

#End Region

End Class
End Namespace
