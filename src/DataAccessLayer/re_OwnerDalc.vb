#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

#Region "Re_OwnerDalc Class"
''' <summary>
''' Maps re_Owner objects to and from the re_Owner table through Enterprise Library Database
''' objects, building SQL text for insert, update, delete and select. Every public overload forwards
''' to one full method per operation, which resolves the connection (an empty name falls back to
''' ConfigManager.ConnectionStringName), binds property values as parameters, and runs the command
''' either on its own or inside a caller-supplied transaction. Nothing in an entity property means
''' "leave out" for Update but "write NULL" for Insert, and DateTime.MinValue in a date is sent as
''' NULL. Callers may pass raw criteria text that becomes the WHERE clause. The helpers convert
''' between entity lists and DataTables by reflection over the entity's public properties.
''' </summary>
Public Class re_OwnerDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Each Insert overload forwards to the four-argument version, using Nothing for "no
    ''' transaction" and String.Empty for "default connection"; overloads without a ByRef OwnerId
    ''' run the same insert and discard the generated key.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_owner As re_Owner)

        Dim OwnerId As Integer = 0
        Insert(re_owner, Nothing, String.Empty, OwnerId)

    End Sub

    Public Shared Sub Insert(ByVal re_owner As re_Owner, ByVal connectionStringName As String)

        Dim OwnerId As Integer = 0
        Insert(re_owner, Nothing, connectionStringName, OwnerId)

    End Sub

    Public Shared Sub Insert(ByVal re_owner As re_Owner, ByRef OwnerId As Int32)

        Insert(re_owner, Nothing, String.Empty, OwnerId)

    End Sub

    Public Shared Sub Insert(ByVal re_owner As re_Owner, ByVal connectionStringName As String, ByRef OwnerId As Int32)

        Insert(re_owner, Nothing, connectionStringName, OwnerId)

    End Sub

    Public Shared Sub Insert(ByVal re_owner As re_Owner, ByVal transaction As DbTransaction, ByRef OwnerId As Int32)

        Insert(re_owner, transaction, String.Empty, OwnerId)

    End Sub

    Public Shared Sub Insert(ByVal re_owner As re_Owner, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim OwnerId As Integer = 0
        Insert(re_owner, transaction, connectionStringName, OwnerId)

    End Sub

    Public Shared Sub Insert(ByVal re_owner As re_Owner, ByVal transaction As DbTransaction)

        Dim OwnerId As Integer = 0
        Insert(re_owner, transaction, String.Empty, OwnerId)

    End Sub

    ''' <summary>
    ''' Writes every column except OwnerId, which the database generates, and returns that new key
    ''' through the ByRef OwnerId; re_owner.OwnerId itself is not updated here.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_owner As re_Owner, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef OwnerId As Int32)

        Dim db As Database
        ' An empty or Nothing name selects the connection named in configuration, so String.Empty
        ' from the overloads means "default database".
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim fieldValue As Object
        Dim sqlCommand As StringBuilder = New StringBuilder()

        sqlCommand.Append("insert into re_Owner(")
        sqlCommand.Append("[Name], [Address1], [Address2], [Address3], [StartDate], [AMCExpiryDate]")
        sqlCommand.Append(") values( ")

        sqlCommand.AppendFormat("{0}", db.BuildParameterName("Name"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address1"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address2"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address3"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("StartDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AMCExpiryDate"))
        sqlCommand.Append(")")
        ' Runs in the same batch as the insert so that ExecuteScalar returns the identity value
        ' made by this statement; CType then converts SQL Server's numeric result to Int32.
        sqlCommand.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Unlike Update, a Nothing property is still bound, as DBNull, because the column list
        ' above is fixed and needs all six parameters.
        If re_owner.Name IsNot Nothing Then
            fieldValue = re_owner.Name
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, fieldValue)
        If re_owner.Address1 IsNot Nothing Then
            fieldValue = re_owner.Address1
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Address1"), DbType.String, fieldValue)
        If re_owner.Address2 IsNot Nothing Then
            fieldValue = re_owner.Address2
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Address2"), DbType.String, fieldValue)
        If re_owner.Address3 IsNot Nothing Then
            fieldValue = re_owner.Address3
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Address3"), DbType.String, fieldValue)
        ' DateTime.MinValue is treated as "no date" and stored as NULL, so a StartDate of MinValue
        ' and one of Nothing give the same row.
        If re_owner.StartDate IsNot Nothing AndAlso re_owner.StartDate.Value <> DateTime.MinValue Then
            fieldValue = re_owner.StartDate
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("StartDate"), DbType.DateTime, fieldValue)
        If re_owner.AMCExpiryDate IsNot Nothing AndAlso re_owner.AMCExpiryDate.Value <> DateTime.MinValue Then
            fieldValue = re_owner.AMCExpiryDate
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AMCExpiryDate"), DbType.DateTime, fieldValue)

        ' With a transaction the command joins the caller's connection and the work is committed
        ' or rolled back by the caller.
        Try
            If transaction Is Nothing Then
                OwnerId = CType(db.ExecuteScalar(cmd), Int32)
            Else
                OwnerId = CType(db.ExecuteScalar(cmd, transaction), Int32)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method ran without a transaction; a
            ' transaction's connection belongs to the caller and must stay open for later commands
            ' and the commit.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Each Update overload forwards to the four-argument version; Nothing criteria means "match by
    ''' re_owner.OwnerId" and String.Empty means "default connection".
    ''' </summary>
    Public Shared Function Update(ByVal re_owner As re_Owner) As Integer
        Return Update(re_owner, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal re_owner As re_Owner, ByVal transaction As DbTransaction) As Integer
        Return Update(re_owner, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal re_owner As re_Owner, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(re_owner, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal re_owner As re_Owner, ByVal criteria As String) As Integer
        Return Update(re_owner, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal re_owner As re_Owner, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(re_owner, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal re_owner As re_Owner, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(re_owner, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a SET list holding only the non-Nothing properties and returns the affected row
    ''' count, or 0 without touching the database when no property is set. Example: Name "A",
    ''' StartDate MinValue, others Nothing gives "update re_Owner set Name = p1, StartDate = p2
    ''' where  OwnerId = p3" with p2 bound as NULL.
    ''' </summary>
    Public Shared Function Update(ByVal re_owner As re_Owner, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder()

        ' The comma is added only once the builder holds an earlier assignment, so the first
        ' property present starts the list with no leading separator.
        If re_owner.Name IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If
        If re_owner.Address1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Address1 = {0}", db.BuildParameterName("Address1"))
        End If
        If re_owner.Address2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Address2 = {0}", db.BuildParameterName("Address2"))
        End If
        If re_owner.Address3 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Address3 = {0}", db.BuildParameterName("Address3"))
        End If
        If re_owner.StartDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("StartDate = {0}", db.BuildParameterName("StartDate"))
        End If
        If re_owner.AMCExpiryDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AMCExpiryDate = {0}", db.BuildParameterName("AMCExpiryDate"))
        End If
        ' The check runs before the WHERE text is added, so an entity with every property Nothing
        ' leaves the builder empty and no UPDATE is sent.
        If sqlCommand.Length = 0 Then
            Return 0
        End If
        ' Without criteria the row is matched by the entity's OwnerId; with criteria the text is
        ' used verbatim and the OwnerId parameter is not added.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  OwnerId = {0}", db.BuildParameterName("OwnerId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The UPDATE prefix is put in only now so the emptiness test above saw just the SET
        ' assignments.
        sqlCommand.Insert(0, "update re_Owner set ")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        If re_owner.Name IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, re_owner.Name)
        End If
        If re_owner.Address1 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Address1"), DbType.String, re_owner.Address1)
        End If
        If re_owner.Address2 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Address2"), DbType.String, re_owner.Address2)
        End If
        If re_owner.Address3 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Address3"), DbType.String, re_owner.Address3)
        End If
        ' A present date of MinValue clears the column to NULL; Nothing leaves it out of the
        ' statement entirely.
        If re_owner.StartDate IsNot Nothing Then
            If (re_owner.StartDate.Value = DateTime.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("StartDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StartDate"), DbType.DateTime, re_owner.StartDate)
            End If
        End If
        If re_owner.AMCExpiryDate IsNot Nothing Then
            If (re_owner.AMCExpiryDate.Value = DateTime.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("AMCExpiryDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AMCExpiryDate"), DbType.DateTime, re_owner.AMCExpiryDate)
            End If
        End If

        ' Mirrors the WHERE choice above: the parameter exists only when the placeholder was
        ' written into the SQL.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("OwnerId"), DbType.Int32, re_owner.OwnerId)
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
            ' Same ownership rule as Insert: close only a connection this call used without a
            ' transaction.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' These overloads delete by the entity's OwnerId; the criteria overloads below pass Nothing
    ''' for the entity and delete every row matching the text.
    ''' </summary>
    Public Shared Function Delete(ByVal re_owner As re_Owner) As Integer

        Return Delete(re_owner, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal re_owner As re_Owner, ByVal transaction As DbTransaction) As Integer

        Return Delete(re_owner, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal re_owner As re_Owner, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(re_owner, Nothing, transaction, connectionStringName)

    End Function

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
    ''' Returns the number of rows deleted; re_owner is read only when criteria is empty, so the
    ''' criteria overloads may pass Nothing for it.
    ''' </summary>
    Public Shared Function Delete(ByVal re_owner As re_Owner, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder()
        sqlCommand.AppendFormat("delete from re_Owner")


        ' Criteria text replaces the key match; re_owner.OwnerId becomes the parameter only on the
        ' key path.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where OwnerId =  {0}", db.BuildParameterName("OwnerId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("OwnerId"), DbType.Int32, re_owner.OwnerId)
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
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Returns one entity per row of "select * from re_Owner", with criteria, when not empty,
    ''' appended verbatim after WHERE; with no rows the result is an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of re_Owner)

        Dim sqlCommand As String = "select * from re_Owner"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' The reader is consumed fully inside BuildList before the Finally closes it, so the
            ' returned list does not depend on an open reader.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return BuildList(dataReader)
        Catch e As Exception
            Throw e
        Finally
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of re_Owner)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of re_Owner)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has the key and otherwise the first matching row. Example:
    ''' ownerid 7 gives the criteria "OwnerId = 7".
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal ownerid As Int32, ByVal connectionStringName As String) As re_Owner
        Dim list As List(Of re_Owner) = Retrieve(String.Format("OwnerId = {0}", ownerid), connectionStringName)
        If list.Count = 0 Then
            Return Nothing
        Else
            Return list(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal ownerid As Int32) As re_Owner
        Return RetrieveByKey(ownerid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads columns by name, so the reader must include OwnerId, Name, Address1, Address2,
    ''' Address3, StartDate and AMCExpiryDate; a DBNull column leaves that property at Nothing from
    ''' the parameterless constructor.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of re_Owner)

        Dim list As List(Of re_Owner) = New List(Of re_Owner)()
        Dim owner As re_Owner

        While dataReader.Read()
            owner = New re_Owner()
            If Not (IsDBNull(dataReader("OwnerId"))) Then
                owner.OwnerId = CType(dataReader("OwnerId"), Int32)
            End If
            If Not (IsDBNull(dataReader("Name"))) Then
                owner.Name = CType(dataReader("Name"), String)
            End If
            If Not (IsDBNull(dataReader("Address1"))) Then
                owner.Address1 = CType(dataReader("Address1"), String)
            End If
            If Not (IsDBNull(dataReader("Address2"))) Then
                owner.Address2 = CType(dataReader("Address2"), String)
            End If
            If Not (IsDBNull(dataReader("Address3"))) Then
                owner.Address3 = CType(dataReader("Address3"), String)
            End If
            If Not (IsDBNull(dataReader("StartDate"))) Then
                owner.StartDate = CType(dataReader("StartDate"), DateTime)
            End If
            If Not (IsDBNull(dataReader("AMCExpiryDate"))) Then
                owner.AMCExpiryDate = CType(dataReader("AMCExpiryDate"), DateTime)
            End If

            list.Add(owner)
        End While

        Return list

    End Function
#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Returns Nothing, not an empty list, when the table has no rows. Each row needs a column
    ''' named after every public property of re_Owner, and each non-null value is assigned as is, so
    ''' column types must fit the property types.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of re_Owner)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim re_ownerList As List(Of re_Owner) = New List(Of re_Owner)()
        Dim owner As re_Owner = New re_Owner()
        Dim dr As DataRow
        ' The property list is read once from a throwaway instance and reused for every row; the
        ' real entities are created inside the loop.
        Dim propertyInfo() As PropertyInfo = owner.GetType().GetProperties()
        Dim pi As PropertyInfo
        For i As Int32 = 0 To dt.Rows.Count - 1 Step 1
            dr = dt.Rows(i)
            owner = New re_Owner()
            For Each pi In propertyInfo
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(owner, Nothing, Nothing)
                Else
                    pi.SetValue(owner, dr(pi.Name), Nothing)
                End If
            Next
            re_ownerList.Add(owner)
        Next
        owner = Nothing
        propertyInfo = Nothing
        Return re_ownerList

    End Function

    ''' <summary>
    ''' Returns Nothing for an empty list. Columns come from the first element's public properties,
    ''' and a Nothing property value becomes DBNull in its row.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal re_ownerList As List(Of re_Owner)) As DataTable

        If re_ownerList.Count = 0 Then
            Return Nothing
        End If
        Dim propertyInfo() As PropertyInfo = re_ownerList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable()

        Dim count As Int32 = 0
        While (count < propertyInfo.Length)
            Dim pi As PropertyInfo = propertyInfo(count)
            ' DataColumn cannot take Nullable types, so the inner type name is cut from the
            ' generic name. Example: "System.Nullable`1[System.Int32]" leaves "[System.Int32]",
            ' and stripping the brackets gives "System.Int32" for Type.GetType, called without
            ' throwing and ignoring case.
            If (pi.PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            count += 1
        End While

        Dim owner As re_Owner
        Dim dr As DataRow
        count = 0
        While (count < re_ownerList.Count)
            owner = re_ownerList(count)
            dr = dt.NewRow()
            For Each pi As PropertyInfo In propertyInfo
                If pi.GetValue(owner, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(owner, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            count += 1
        End While
        dr = Nothing
        propertyInfo = Nothing
        Return dt

    End Function

#End Region

End Class

#End Region

End Namespace
