Imports Pelravia.Bank.Model
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
  Public Class h_QualificationDalc


    ''' <summary>
    ''' These overloads pass an empty connection-string name, which means the configured default,
    ''' and Nothing when there is no transaction. Overloads without a QualificationId argument pass
    ''' a literal 0 in the ByRef slot, so the generated key is thrown away.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_qualification As h_Qualification)
      Insert(h_qualification, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal h_qualification As h_Qualification, ByVal connectionStringName As String)
      Insert(h_qualification, Nothing, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal h_qualification As h_Qualification, ByRef QualificationId As Int32)
      Insert(h_qualification, Nothing, String.Empty, QualificationId)
    End Sub

    Public Shared Sub Insert(ByVal h_qualification As h_Qualification, ByVal connectionStringName As String, ByRef QualificationId As Int32)
      Insert(h_qualification, Nothing, connectionStringName, QualificationId)
    End Sub

    Public Shared Sub Insert(ByVal h_qualification As h_Qualification, ByVal transaction As DbTransaction, ByRef QualificationId As Int32)
      Insert(h_qualification, transaction, String.Empty, QualificationId)
    End Sub

    Public Shared Sub Insert(ByVal h_qualification As h_Qualification, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
      Insert(h_qualification, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal h_qualification As h_Qualification, ByVal transaction As DbTransaction)
      Insert(h_qualification, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts every non-key column and returns the new identity through the ByRef QualificationId.
    ''' The entity's own QualificationId property is neither read nor updated.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_qualification As h_Qualification, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef QualificationId As Int32)

      Dim database As Database

      ' A null or empty name falls back to ConfigManager.ConnectionStringName. Every method in
      ' this class resolves its Database object the same way.
      If String.IsNullOrEmpty(connectionStringName) Then
        database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        database = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dbCommand As DbCommand
      Dim paramValue As Object

      Dim sqlCommand As New StringBuilder

      ' QualificationId is left out of the column list because the database generates it.
      sqlCommand.Append("insert into h_Qualification(")
      sqlCommand.Append("[QualificationDesc], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
      sqlCommand.Append(") values( ")
      ' BuildParameterName adds the provider's prefix, which is "@" on SQL Server, so this
      ' produces "values( @QualificationDesc, @CreatedBy, ...". AddInParameter below must use the
      ' same names, or a placeholder is left unbound.
      sqlCommand.AppendFormat("{0}", database.BuildParameterName("QualificationDesc"))
      sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
      sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
      sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
      sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
      sqlCommand.Append(")")


      ' This runs in the same batch, so ExecuteScalar returns the identity made by this insert.
      ' scope_identity is limited to the current scope, so rows inserted elsewhere by triggers do
      ' not change it. The value comes back as a decimal, and CType narrows it to Int32.
      sqlCommand.Append(" select scope_identity()")

      dbCommand = database.GetSqlStringCommand(sqlCommand.ToString)
      ' Unlike Update, Insert always binds all five parameters. A missing value becomes DBNull, so
      ' the column gets NULL instead of being left out of the statement.
      If (Not (h_qualification.QualificationDesc) Is Nothing) Then
        paramValue = h_qualification.QualificationDesc
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(dbCommand, database.BuildParameterName("QualificationDesc"), DbType.String, paramValue)

      If h_qualification.CreatedBy.HasValue Then
        paramValue = h_qualification.CreatedBy
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

      ' CreatedOn is a string property, so it is sent as DbType.String and not as a date type.
      If (Not (h_qualification.CreatedOn) Is Nothing) Then
        paramValue = h_qualification.CreatedOn
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.String, paramValue)

      If h_qualification.LastModifiedBy.HasValue Then
        paramValue = h_qualification.LastModifiedBy
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

      ' DateTime.MinValue is treated as no value and stored as NULL, the same way Update handles
      ' this marker.
      If h_qualification.LastModifiedOn.HasValue AndAlso h_qualification.LastModifiedOn.Value <> DateTime.MinValue Then
        paramValue = h_qualification.LastModifiedOn
      Else
        paramValue = DBNull.Value
      End If
      database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


      Try
        ' Without a transaction, the Database object opens its own connection. With one, the
        ' command runs on the transaction's connection.
        If transaction Is Nothing Then
          QualificationId = CType(database.ExecuteScalar(dbCommand), Int32)
        Else
          QualificationId = CType(database.ExecuteScalar(dbCommand, transaction), Int32)
        End If
      Catch ex As Exception
        Throw ex
      Finally
        ' The connection is closed only when this method owned it. A transaction's connection
        ' stays open so the caller can commit or roll back.
        If (transaction Is Nothing) Then
          If (Not (dbCommand.Connection) Is Nothing) Then
            If (dbCommand.Connection.State = ConnectionState.Open) Then
              dbCommand.Connection.Close()
            End If
          End If
        End If
      End Try

    End Sub

    ''' <summary>
    ''' Overloads without criteria update the row whose key matches the entity's QualificationId.
    ''' When criteria is given, that text becomes the whole WHERE clause instead.
    ''' </summary>
    Public Shared Function Update(ByVal h_qualification As h_Qualification) As Int32
      Return Update(h_qualification, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal h_qualification As h_Qualification, ByVal transaction As DbTransaction) As Int32
      Return Update(h_qualification, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal h_qualification As h_Qualification, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
      Return Update(h_qualification, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal h_qualification As h_Qualification, ByVal criteria As String) As Int32
      Return Update(h_qualification, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal h_qualification As h_Qualification, ByVal criteria As String, ByVal connectionStringName As String) As Int32
      Return Update(h_qualification, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal h_qualification As h_Qualification, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
      Return Update(h_qualification, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Performs a partial update: only properties that hold a value go into the SET list, so
    ''' Nothing means "leave this column unchanged". Returns the number of rows affected, or 0
    ''' without calling the database when nothing is set.
    ''' </summary>
    Public Shared Function Update(ByVal h_qualification As h_Qualification, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

      Dim database As Database

      If String.IsNullOrEmpty(connectionStringName) Then
        database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        database = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dbCommand As DbCommand

      Dim sqlCommand As New StringBuilder

      ' A comma is added only when the builder already has text. For this test to work, the
      ' "update ... set" prefix is inserted afterwards instead of being appended first.
      If (Not (h_qualification.QualificationDesc) Is Nothing) Then
        If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
          sqlCommand.Append(", ")
        End If
        sqlCommand.AppendFormat("QualificationDesc = {0}", database.BuildParameterName("QualificationDesc"))
      End If

      If h_qualification.CreatedBy.HasValue Then
        If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
          sqlCommand.Append(", ")
        End If
        sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
      End If

      If (Not (h_qualification.CreatedOn) Is Nothing) Then
        If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
          sqlCommand.Append(", ")
        End If
        sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
      End If

      If h_qualification.LastModifiedBy.HasValue Then
        If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
          sqlCommand.Append(", ")
        End If
        sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
      End If

      If h_qualification.LastModifiedOn.HasValue Then
        If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
          sqlCommand.Append(", ")
        End If
        sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
      End If

      ' For example, an entity whose properties are all Nothing leaves the builder empty and
      ' returns 0 here.
      If sqlCommand.Length = 0 Then
          Return 0
      End If

      ' Criteria goes into the statement as raw SQL text and has no parameters. Only the default
      ' key match binds a parameter.
      If (String.IsNullOrEmpty(criteria)) Then
        sqlCommand.AppendFormat("  where  QualificationId = {0}", database.BuildParameterName("QualificationId"))
      Else
        sqlCommand.AppendFormat(" where {0}", criteria)
      End If
      ' Example: with only QualificationDesc and LastModifiedBy set and no criteria, the result is
      ' "update h_Qualification set QualificationDesc = @QualificationDesc, LastModifiedBy =
      ' @LastModifiedBy  where  QualificationId = @QualificationId".
      sqlCommand.Insert(0, "update h_Qualification set ")

      dbCommand = database.GetSqlStringCommand(sqlCommand.ToString)
      ' Parameters are added under exactly the same conditions as the SET clauses above, so each
      ' placeholder gets one binding. If one condition changes and the other does not, the command
      ' no longer matches its parameters.
      If (Not (h_qualification.QualificationDesc) Is Nothing) Then
        database.AddInParameter(dbCommand, database.BuildParameterName("QualificationDesc"), DbType.String, h_qualification.QualificationDesc)
      End If
      If h_qualification.CreatedBy.HasValue Then
        ' Int32.MinValue acts as a "set to NULL" marker, because Nothing already means "don't
        ' touch". DateTime.MinValue plays the same role for LastModifiedOn. QualificationDesc and
        ' CreatedOn have no such marker, so they cannot be set to NULL here.
        If h_qualification.CreatedBy.Value = Int32.MinValue Then
          database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        Else
          database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, h_qualification.CreatedBy)
        End If
      End If
      If (Not (h_qualification.CreatedOn) Is Nothing) Then
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.String, h_qualification.CreatedOn)
      End If
      If h_qualification.LastModifiedBy.HasValue Then
        If h_qualification.LastModifiedBy.Value = Int32.MinValue Then
          database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
        Else
          database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, h_qualification.LastModifiedBy)
        End If
      End If
      If h_qualification.LastModifiedOn.HasValue Then
        If h_qualification.LastModifiedOn.Value = DateTime.MinValue Then
          database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
        Else
          database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_qualification.LastModifiedOn)
        End If
      End If
      ' The key is bound only when the default WHERE clause was used, because criteria text
      ' carries no placeholder.
      If (String.IsNullOrEmpty(criteria)) Then
        database.AddInParameter(dbCommand, database.BuildParameterName("QualificationId"), DbType.Int32, h_qualification.QualificationId)
      End If

      Try
        If transaction Is Nothing Then
          Return database.ExecuteNonQuery(dbCommand)
        Else
          Return database.ExecuteNonQuery(dbCommand, transaction)
        End If
      Catch ex As Exception
        Throw ex
      Finally
        If (transaction Is Nothing) Then
          If (Not (dbCommand.Connection) Is Nothing) Then
            If (dbCommand.Connection.State = ConnectionState.Open) Then
              dbCommand.Connection.Close()
            End If
          End If
        End If
      End Try

    End Function

    ''' <summary>
    ''' Entity-based overloads delete by the entity's key. Criteria-based overloads pass Nothing for
    ''' the entity and delete every row the criteria text matches.
    ''' </summary>
    Public Shared Function Delete(ByVal h_qualification As h_Qualification) As Int32
      Return Delete(h_qualification, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal h_qualification As h_Qualification, ByVal transaction As DbTransaction) As Int32
      Return Delete(h_qualification, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal h_qualification As h_Qualification, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
      Return Delete(h_qualification, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String) As Int32
      Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
      Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
      Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Precondition: when criteria is empty, h_qualification must not be Nothing, because its
    ''' QualificationId is read for the WHERE clause. Returns the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal h_qualification As h_Qualification, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

      Dim database As Database

      If String.IsNullOrEmpty(connectionStringName) Then
        database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        database = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dbCommand As DbCommand

      Dim sqlCommand As New StringBuilder

      sqlCommand.AppendFormat("delete from h_Qualification")

      If (String.IsNullOrEmpty(criteria)) Then
        sqlCommand.AppendFormat(" where QualificationId =  {0}", database.BuildParameterName("QualificationId"))
      Else
        sqlCommand.AppendFormat(" where {0}", criteria)
      End If

      dbCommand = database.GetSqlStringCommand(sqlCommand.ToString)
      If (String.IsNullOrEmpty(criteria)) Then
        database.AddInParameter(dbCommand, database.BuildParameterName("QualificationId"), DbType.Int32, h_qualification.QualificationId)
      End If

      Try

        If transaction Is Nothing Then
          Return database.ExecuteNonQuery(dbCommand)
        Else
          Return database.ExecuteNonQuery(dbCommand, transaction)
        End If
      Catch ex As Exception

        Throw ex

      Finally

        If (transaction Is Nothing) Then
          If (Not (dbCommand.Connection) Is Nothing) Then
            If (dbCommand.Connection.State = ConnectionState.Open) Then
              dbCommand.Connection.Close()
            End If
          End If
        End If

      End Try

    End Function

    ''' <summary>
    ''' Returns all rows when criteria is empty, otherwise the rows matching the raw WHERE text. No
    ''' matches gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_Qualification)

      Dim sqlQuery As String
      sqlQuery = "select * from h_Qualification"

      If Not String.IsNullOrEmpty(criteria) Then
        sqlQuery += " where " + criteria
      End If
      Dim database As Database

      If String.IsNullOrEmpty(connectionStringName) Then
        database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        database = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dataReader As DbDataReader = Nothing

      Try
        ' BuildList receives the reader while it is still open. The Finally block closes it
        ' whether mapping succeeds or throws.
        dataReader = DirectCast(database.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
        Return BuildList(dataReader)

      Catch ex As Exception

        Throw ex

      Finally
        If Not dataReader Is Nothing Then
          If Not dataReader.IsClosed Then
            dataReader.Close()
          End If
        End If
      End Try

    End Function

    Public Shared Function Retrieve() As List(Of h_Qualification)
      Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_Qualification)
      Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the criteria from the integer key, so 7 gives "QualificationId = 7". Returns the
    ''' first matching row, or Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal qualificationid As Int32, ByVal connectionStringName As String) As h_Qualification

      Dim h_qualificationList As List(Of h_Qualification)
      h_qualificationList = Retrieve(String.Format("QualificationId = {0}", qualificationid), connectionStringName)
      If h_qualificationList.Count = 0 Then
        Return Nothing
      Else
        Return h_qualificationList(0)
      End If

    End Function

    Public Shared Function RetrieveByKey(ByVal qualificationid As Int32) As h_Qualification
      Return RetrieveByKey(qualificationid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads columns by name, so the query must return all six of them. A DBNull column leaves the
    ''' property at its default of Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_Qualification)

      Dim result As New List(Of h_Qualification)
      Dim h_qualification As h_Qualification

      While dataReader.Read

        h_qualification = New h_Qualification

        If (Not IsDBNull(dataReader("QualificationId"))) Then
          h_qualification.QualificationId = CType(dataReader("QualificationId"), Int32)
        End If

        If (Not IsDBNull(dataReader("QualificationDesc"))) Then
          h_qualification.QualificationDesc = CType(dataReader("QualificationDesc"), String)
        End If

        If (Not IsDBNull(dataReader("CreatedBy"))) Then
          h_qualification.CreatedBy = CType(dataReader("CreatedBy"), Int32)
        End If

        If (Not IsDBNull(dataReader("CreatedOn"))) Then
          h_qualification.CreatedOn = CType(dataReader("CreatedOn"), String)
        End If

        If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
          h_qualification.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
        End If

        If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
          h_qualification.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
        End If

        result.Add(h_qualification)

      End While

      Return result

    End Function

    ''' <summary>
    ''' Maps each DataRow onto a new entity by matching public property names to column names. Every
    ''' property needs a column of the same name, or the row indexer throws. Returns Nothing, not an
    ''' empty list, when the table has no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_Qualification)


      If dt.Rows.Count = 0 Then
        Return Nothing
      End If

      Dim h_qualificationList As New List(Of h_Qualification)

      ' This first instance only supplies the property list. Each row gets its own new instance
      ' inside the loop.
      Dim h_qualification As New h_Qualification
      Dim oPropertyInfoList() As PropertyInfo = h_qualification.GetType.GetProperties

      Dim dr As DataRow

      For i As Integer = 0 To dt.Rows.Count - 1
        dr = dt.Rows(i)

        h_qualification = New h_Qualification

        For Each oPropertyInfo As PropertyInfo In oPropertyInfoList

          If dr(oPropertyInfo.Name) Is DBNull.Value Then
            oPropertyInfo.SetValue(h_qualification, Nothing, Nothing)
          Else
            oPropertyInfo.SetValue(h_qualification, dr(oPropertyInfo.Name), Nothing)
          End If
        Next
        h_qualificationList.Add(h_qualification)

      Next

      h_qualification = Nothing
      oPropertyInfoList = Nothing

      Return h_qualificationList

    End Function

    ''' <summary>
    ''' Builds one column per public property of the first item's type, then one row per item, with
    ''' Nothing values stored as DBNull. Returns Nothing for an empty list.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal h_qualificationList As List(Of h_Qualification)) As DataTable

      If h_qualificationList.Count = 0 Then
        Return Nothing
      End If

      Dim oPropertyInfoList() As PropertyInfo = h_qualificationList.Item(0).GetType.GetProperties

      Dim dt As New DataTable

      Dim i As Integer = 0

      While i < oPropertyInfoList.Length
        Dim oPropertyInfo As PropertyInfo = oPropertyInfoList(i)
        ' DataColumn cannot take Nullable(Of T), so the inner type is taken from the type name.
        ' "System.Nullable`1[System.Int32]" is cut from "[" to get "[System.Int32]", the brackets
        ' are removed to leave "System.Int32", and Type.GetType resolves it ignoring case and
        ' without throwing.
        If oPropertyInfo.PropertyType.IsGenericType Then
          dt.Columns.Add(New DataColumn(oPropertyInfo.Name, System.Type.GetType(oPropertyInfo.PropertyType.ToString.Substring(oPropertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
          dt.Columns.Add(New DataColumn(oPropertyInfo.Name, oPropertyInfo.PropertyType))
        End If
        i = i + 1
      End While

      Dim dr As DataRow

      For i = 0 To h_qualificationList.Count - 1
        Dim h_qualification As h_Qualification = h_qualificationList.Item(i)
        dr = dt.NewRow

        For j As Integer = 0 To oPropertyInfoList.Length - 1
          Dim oPropertyInfo As PropertyInfo = oPropertyInfoList(j)

          If oPropertyInfo.GetValue(h_qualification, Nothing) Is Nothing Then
            dr(oPropertyInfo.Name) = DBNull.Value
          Else
            dr(oPropertyInfo.Name) = oPropertyInfo.GetValue(h_qualification, Nothing)
          End If

        Next

        dt.Rows.Add(dr)

      Next

      dr = Nothing
      oPropertyInfoList = Nothing

      Return dt

    End Function

  End Class
End Namespace
