Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Shared data-access methods for the g_Relation table. Every public overload funnels into one full
''' Insert, Update, Delete or Retrieve. That method gets a Database from the named connection
''' string, or from ConfigManager.ConnectionStringName when the name is empty, and builds SQL text
''' with provider parameter markers. It then runs the command on its own or inside the caller's
''' DbTransaction. Criteria strings are placed into the where clause as raw SQL text, not as
''' parameters.
''' </summary>
Public Class g_RelationDalc
#Region "Insert Overloads"
    ''' <summary>
    ''' Inserts without a transaction on the default connection. The new key is read into a local
    ''' and thrown away, so callers that need the identity must use one of the ByRef overloads.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_relation As g_Relation)
        Dim tempRelationId As Integer = 0
        Insert(g_relation, Nothing, String.Empty, tempRelationId)
    End Sub

    Public Shared Sub Insert(ByVal g_relation As g_Relation, ByVal connectionStringName As String)
        Dim tempRelationId As Integer = 0
        Insert(g_relation, Nothing, connectionStringName, tempRelationId)
    End Sub

    ''' <summary>
    ''' The ByRef overloads return the identity value that the full Insert assigns from
    ''' scope_identity().
    ''' </summary>
    Public Shared Sub Insert(ByVal g_relation As g_Relation, ByRef RelationId As Integer)
        Insert(g_relation, Nothing, String.Empty, RelationId)
    End Sub
    Public Shared Sub Insert(ByVal g_relation As g_Relation, ByVal connectionStringName As String, ByRef RelationId As Integer)
        Insert(g_relation, Nothing, connectionStringName, RelationId)
    End Sub
    Public Shared Sub Insert(ByVal g_relation As g_Relation, ByVal transaction As DbTransaction, ByRef RelationId As Integer)
        Insert(g_relation, transaction, String.Empty, RelationId)
    End Sub

    Public Shared Sub Insert(ByVal g_relation As g_Relation, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim tempRelationId As Integer = 0
        Insert(g_relation, transaction, connectionStringName, tempRelationId)
    End Sub
    Public Shared Sub Insert(ByVal g_relation As g_Relation, ByVal transaction As DbTransaction)
        Dim tempRelationId As Integer = 0
        Insert(g_relation, transaction, String.Empty, tempRelationId)
    End Sub

    ''' <summary>
    ''' Lists every column except RelationId, so the database assigns the key. A Nothing property is
    ''' still listed and goes in as DBNull rather than being left out of the statement. When
    ''' transaction is Nothing the command runs on its own connection; otherwise it joins the
    ''' caller's transaction and leaves the connection to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_relation As g_Relation, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RelationId As Integer)
        'Get the db instance
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; Update,
        ' Delete and Retrieve repeat the same rule.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Make sure to change the insert command based on the particular
        ' implementation
        Dim sqlString As StringBuilder = New StringBuilder()
        sqlString.Append("insert into g_Relation(")
        sqlString.Append("[Name], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsSysEntry]")
        sqlString.Append(") values( ")
        sqlString.AppendFormat("{0}", db.BuildParameterName("Name"))
        sqlString.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlString.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlString.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlString.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlString.AppendFormat(", {0}", db.BuildParameterName("IsSysEntry"))
        sqlString.Append(")")
        ' Runs in the same batch, so ExecuteScalar returns the identity this insert generated (for
        ' example 42 for the new row) instead of a row count.
        sqlString.Append(" select scope_identity()")
        Dim insertCommand As DbCommand = db.GetSqlStringCommand(sqlString.ToString())
        Dim tempValue As Object

        If Not g_relation.Name Is Nothing Then
            tempValue = g_relation.Name
        Else
            tempValue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("Name"), DbType.String, tempValue)


        If g_relation.CreatedBy.HasValue Then
            tempValue = g_relation.CreatedBy
        Else
            tempValue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tempValue)


        ' DateTime.MinValue counts as unset and is stored as NULL, just like a Nothing date;
        ' LastModifiedOn below follows the same rule.
        If g_relation.CreatedOn.HasValue AndAlso g_relation.CreatedOn.Value <> DateTime.MinValue Then
            tempValue = g_relation.CreatedOn
        Else
            tempValue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempValue)


        If g_relation.LastModifiedBy.HasValue Then
            tempValue = g_relation.LastModifiedBy
        Else
            tempValue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempValue)


        If g_relation.LastModifiedOn.HasValue AndAlso g_relation.LastModifiedOn.Value <> DateTime.MinValue Then
            tempValue = g_relation.LastModifiedOn
        Else
            tempValue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempValue)


        If g_relation.IsSysEntry.HasValue Then
            tempValue = g_relation.IsSysEntry
        Else
            tempValue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("IsSysEntry"), DbType.Boolean, tempValue)


        Try
            If transaction Is Nothing Then
                ' scope_identity() comes back as a numeric value, so CInt converts it to the
                ' Integer key written into the ByRef RelationId.
                RelationId = CInt(db.ExecuteScalar(insertCommand))
            Else
                RelationId = CInt(db.ExecuteScalar(insertCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this command opened itself. Under a transaction the
            ' connection belongs to the caller and must stay open for later commands and the
            ' commit.
            If (transaction Is Nothing) AndAlso insertCommand.Connection IsNot Nothing AndAlso insertCommand.Connection.State = ConnectionState.Open Then
                insertCommand.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update Overloads"
    ''' <summary>
    ''' Without criteria, the full Update targets the single row whose RelationId matches the
    ''' object's key.
    ''' </summary>
    Public Shared Function Update(ByVal g_relation As g_Relation) As Integer
        Return Update(g_relation, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal g_relation As g_Relation, ByVal transaction As DbTransaction) As Integer
        Return Update(g_relation, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal g_relation As g_Relation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(g_relation, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' With criteria, the raw where text replaces the key match, so the same values can be written
    ''' to many rows; the object's RelationId is then ignored.
    ''' </summary>
    Public Shared Function Update(ByVal g_relation As g_Relation, ByVal criteria As String) As Integer
        Return Update(g_relation, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal g_relation As g_Relation, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(g_relation, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal g_relation As g_Relation, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(g_relation, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a partial update in which only properties that are not Nothing appear in the SET
    ''' list, so a Nothing property leaves its column unchanged. Returns the affected row count from
    ''' ExecuteNonQuery, or 0 without touching the database when no property is set.
    ''' </summary>
    Public Shared Function Update(ByVal g_relation As g_Relation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Get the db instance
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Make sure to change the update command based on the particular
        ' implementation
        Dim sqlString As StringBuilder = New StringBuilder()
        If Not g_relation.Name Is Nothing Then
            ' Adds the comma only when the builder already holds an assignment, so the first one
            ' has no leading separator; every block below repeats this check.
            If Not String.IsNullOrEmpty(sqlString.ToString()) Then
                sqlString.Append(", ")
            End If
            sqlString.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If

        If g_relation.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlString.ToString()) Then
                sqlString.Append(", ")
            End If
            sqlString.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If g_relation.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlString.ToString()) Then
                sqlString.Append(", ")
            End If
            sqlString.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If g_relation.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlString.ToString()) Then
                sqlString.Append(", ")
            End If
            sqlString.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If g_relation.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlString.ToString()) Then
                sqlString.Append(", ")
            End If
            sqlString.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If g_relation.IsSysEntry.HasValue Then
            If Not String.IsNullOrEmpty(sqlString.ToString()) Then
                sqlString.Append(", ")
            End If
            sqlString.AppendFormat("IsSysEntry = {0}", db.BuildParameterName("IsSysEntry"))
        End If

        ' With nothing to set, returning early avoids sending an update whose SET list is empty.
        If sqlString.Length = 0 Then
            Return 0
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            sqlString.AppendFormat("  where  RelationId = {0}", db.BuildParameterName("RelationId"))
        Else
            sqlString.AppendFormat(" where {0}", criteria)
        End If
        ' Added last because the emptiness tests above need the builder to hold only the SET list.
        ' For example, an object with only Name and LastModifiedBy set, run on SQL Server (where
        ' BuildParameterName adds @), gives 'update g_Relation set Name = @Name, LastModifiedBy =
        ' @LastModifiedBy  where  RelationId = @RelationId'.
        sqlString.Insert(0, "update g_Relation set ")

        Dim updateCommand As DbCommand = db.GetSqlStringCommand(sqlString.ToString())

        ' Parameters are added under exactly the same conditions as the SET entries above.
        ' Changing one side without the other would leave the SQL text and the parameter list out
        ' of step.
        If Not g_relation.Name Is Nothing Then
            db.AddInParameter(updateCommand, db.BuildParameterName("Name"), DbType.[String], g_relation.Name)
        End If
        If g_relation.CreatedBy.HasValue Then
            ' Integer.MinValue marks 'write NULL', because Nothing already means 'leave
            ' unchanged'. LastModifiedBy keeps the same rule, and the dates use DateTime.MinValue.
            ' Name and IsSysEntry have no such marker, so this method cannot clear them to NULL.
            If g_relation.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_relation.CreatedBy)
            End If
        End If
        If g_relation.CreatedOn.HasValue Then
            If g_relation.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_relation.CreatedOn)
            End If
        End If
        If g_relation.LastModifiedBy.HasValue Then
            If g_relation.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_relation.LastModifiedBy)
            End If
        End If
        If g_relation.LastModifiedOn.HasValue Then
            If g_relation.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_relation.LastModifiedOn)
            End If
        End If
        If g_relation.IsSysEntry.HasValue Then
            db.AddInParameter(updateCommand, db.BuildParameterName("IsSysEntry"), DbType.Boolean, g_relation.IsSysEntry)
        End If

        ' Add primary keys before updating if no criteria is mentioned
        If (String.IsNullOrEmpty(criteria)) Then
            ' Only the key-match where clause refers to the RelationId marker, so the parameter is
            ' bound only in that case.
            db.AddInParameter(updateCommand, db.BuildParameterName("RelationId"), DbType.Int32, g_relation.RelationId)

        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(updateCommand)
            Else
                Return db.ExecuteNonQuery(updateCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Same connection rule as Insert: a caller's transaction keeps its connection open.
            If (transaction Is Nothing) AndAlso updateCommand.Connection IsNot Nothing AndAlso updateCommand.Connection.State = ConnectionState.Open Then
                updateCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Delete Overloads"
    Public Shared Function Delete(ByVal g_relation As g_Relation) As Integer
        Return Delete(g_relation, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal g_relation As g_Relation, ByVal transaction As DbTransaction) As Integer
        Return Delete(g_relation, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal g_relation As g_Relation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(g_relation, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria-only overloads pass Nothing for the object. The full Delete accepts this
    ''' because it reads RelationId only when criteria is empty.
    ''' </summary>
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
    ''' Deletes by key when criteria is empty, in which case g_relation must be supplied; otherwise
    ''' it deletes by the raw where text. Returns the number of rows removed. Empty criteria never
    ''' produces an unfiltered delete, because the key match is used instead.
    ''' </summary>
    Public Shared Function Delete(ByVal g_relation As g_Relation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Get the db instance
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Make sure to change the delete command based on the particular
        ' implementation
        Dim sqlString As StringBuilder = New StringBuilder()
        sqlString.AppendFormat("delete from g_Relation")
        If (String.IsNullOrEmpty(criteria)) Then
            sqlString.AppendFormat(" where RelationId =  {0}", db.BuildParameterName("RelationId"))
        Else
            sqlString.AppendFormat(" where {0}", criteria)
        End If
        Dim deleteCommand As DbCommand = db.GetSqlStringCommand(sqlString.ToString())
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(deleteCommand, db.BuildParameterName("RelationId"), DbType.Int32, g_relation.RelationId)

        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(deleteCommand)
            Else
                Return db.ExecuteNonQuery(deleteCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso deleteCommand.Connection IsNot Nothing AndAlso deleteCommand.Connection.State = ConnectionState.Open Then
                deleteCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Retrieve Overloads"

    ''' <summary>
    ''' Adds criteria as a raw where clause; for example, Retrieve("IsSysEntry = 1") runs 'select *
    ''' from g_Relation where IsSysEntry = 1'. Empty criteria returns every row. This method never
    ''' takes part in a transaction.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_Relation)

        'Get the db instance
        Dim db As Database
        Dim sqlCommand As String = "select * from g_Relation"


        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' Execute the command making sure the connection gets closed in the end
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

            ' Pack the resulting data into a business object collection and return it
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Explicitly close the datareader
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                ' Runs on both success and failure, so the reader is closed even when BuildList
                ' throws partway through the rows.
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of g_Relation)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_Relation)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Reuses Retrieve with a key criteria; for example, relationid 7 becomes 'RelationId = 7'.
    ''' Returns the first row, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal relationid As Integer, ByVal connectionStringName As String) As g_Relation
        Dim g_relations As List(Of g_Relation) = Retrieve(String.Format("RelationId = {0}", relationid), connectionStringName)
        If g_relations.Count = 0 Then
            Return Nothing
        End If
        Return g_relations(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal relationid As Integer) As g_Relation
        Return RetrieveByKey(relationid, String.Empty)
    End Function
#End Region

    ''' <summary>
    ''' Convert datatable to list of object
    ''' </summary>
    ''' <param name="dt">dataatable should have same column name as model properties</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_Relation)
        ' An empty table gives Nothing rather than an empty list, so callers must check for
        ' Nothing.
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim lst As New List(Of g_Relation)
        ' This first instance only supplies the type for reflection; each row gets its own new
        ' object in the loop.
        Dim anOjbect As New g_Relation
        Dim thisType As Type = anOjbect.[GetType]()
        Dim properties As PropertyInfo() = thisType.GetProperties()
        For iRow As Integer = 0 To dt.Rows.Count - 1 Step 1
            Dim oDR As DataRow = dt.Rows(iRow)
            anOjbect = New g_Relation()
            For Each property1 As PropertyInfo In properties
                ' Every public property needs a column of the same name, or the DataRow indexer
                ' throws. DBNull becomes Nothing, and any other value is assigned as stored, so
                ' the column's type must fit the property's type.
                If (oDR(property1.Name) Is DBNull.Value) Then
                    property1.SetValue(anOjbect, Nothing, Nothing)
                Else
                    property1.SetValue(anOjbect, oDR(property1.Name), Nothing)
                End If
            Next
            lst.Add(anOjbect)
        Next
        anOjbect = Nothing
        properties = Nothing
        Return lst
    End Function


    ''' <summary>
    ''' converts list of object to data table
    '''if user want to exclude some column while inserting in db.then they just need to remove that column from data table
    ''' </summary>
    ''' <param name="g_relationList"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ToDataTable(g_relationList As List(Of g_Relation)) As DataTable
        ' An empty list gives Nothing. Columns are taken from the runtime type of the first
        ' element.
        If (g_relationList.Count = 0) Then
            Return Nothing
        End If
        Dim properties As PropertyInfo() = g_relationList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim row As DataRow
        Dim iColumn As Integer
        For iColumn = 0 To properties.Length - 1
            Dim obj As PropertyInfo = properties(iColumn)
            ' DataColumn cannot hold a Nullable type, so the underlying type is recovered from the
            ' type name. For Integer?, the name 'System.Nullable`1[System.Int32]' is cut from '['
            ' and stripped of brackets to give 'System.Int32'. That name is then looked up
            ' case-insensitively, without throwing if it is not found.
            If obj.PropertyType.IsGenericType Then
                'add nullable column type to data table
                dt.Columns.Add(New DataColumn(obj.Name, Type.GetType(obj.PropertyType.ToString().Substring(obj.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(obj.Name, obj.PropertyType))
            End If
        Next
        ' Each object becomes one row, with Nothing values stored as DBNull so the typed columns
        ' accept them.
        For iColumn = 0 To g_relationList.Count - 1
            Dim anObject As g_Relation = g_relationList(iColumn)
            row = dt.NewRow()
            For Each propertyInfo As PropertyInfo In properties
                If propertyInfo.GetValue(anObject, Nothing) Is Nothing Then
                    row(propertyInfo.Name) = DBNull.Value
                Else
                    row(propertyInfo.Name) = propertyInfo.GetValue(anObject, Nothing)
                End If
            Next
            dt.Rows.Add(row)
        Next
        row = Nothing
        properties = Nothing
        Return dt
    End Function


    ''' <summary>
    ''' Maps each reader row to a new g_Relation by column name, and a DBNull column leaves that
    ''' property Nothing. An empty result gives an empty list, unlike ToListOfObjects. The reader
    ''' stays open here; Retrieve closes it afterwards.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_Relation)
        Dim listg_relation As New List(Of g_Relation)
        While dataReader.Read()
            Dim tempg_relation As New g_Relation()

            If Not IsDBNull(dataReader("RelationId")) Then
                tempg_relation.RelationId = CInt(dataReader("RelationId"))
            End If
            If Not IsDBNull(dataReader("Name")) Then
                tempg_relation.Name = CStr(dataReader("Name"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                tempg_relation.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                ' CDate, CInt and CBool expect the column types the model declares, such as
                ' datetime for the two date columns and bit for IsSysEntry.
                tempg_relation.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                tempg_relation.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                tempg_relation.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            If Not IsDBNull(dataReader("IsSysEntry")) Then
                tempg_relation.IsSysEntry = CBool(dataReader("IsSysEntry"))
            End If
            listg_relation.Add(tempg_relation)
        End While
        Return listg_relation
    End Function

End Class
End Namespace
