#Region "Namespace Reference"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the oss_alm_SubGroup table as oss_alm_SubGroup model objects, using the
''' Enterprise Library Database abstraction. Insert, Update and Delete each have thin overloads that
''' fill in defaults (no transaction, empty connection name, a discarded id) and forward to one main
''' method. That main method uses the configured default connection when the name is empty, builds
''' parameterized SQL, and runs it either on its own connection or inside the caller's
''' DbTransaction. Retrieve and RetrieveByKey run a select and map the rows with BuildList.
''' ToListOfObjects and ToDataTable convert between model lists and DataTables by reflecting over
''' the model's public properties.
''' </summary>
Public Class oss_alm_SubGroupDalc

#Region "Insert Method"


#Region "Insert Overload Method"


#Region "Without Transation Method"
   ''' <summary>
   ''' Inserts using the default connection and no transaction; the generated SubGroupId is written
   ''' into a local variable and then discarded.
   ''' </summary>
   Public Shared Sub Insert(ByVal oss_alm_subgroup As oss_alm_SubGroup)
      Dim SubGroupId As Integer = 0
      Insert(oss_alm_subgroup, Nothing, String.Empty, SubGroupId)
   End Sub

   Public Shared Sub Insert(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal connectionStringName As String)
      Dim SubGroupId As Integer = 0
      Insert(oss_alm_subgroup, Nothing, connectionStringName, SubGroupId)
   End Sub

 
   ''' <summary>
   ''' Use this overload, or the other ByRef ones, when the caller needs the identity value that the
   ''' database assigned to the new row.
   ''' </summary>
   Public Shared Sub Insert(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByRef SubGroupId As Integer)
      Insert(oss_alm_subgroup, Nothing, String.Empty, SubGroupId)
   End Sub

   Public Shared Sub Insert(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal connectionStringName As String, ByRef SubGroupId As Integer)
      Insert(oss_alm_subgroup, Nothing, connectionStringName, SubGroupId)
   End Sub


#End Region

#Region "With Transation Overload Method"

   ''' <summary>
   ''' These overloads run on the transaction's connection; the connection name still chooses which
   ''' Database instance builds the command and its parameter names.
   ''' </summary>
   Public Shared Sub Insert(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal transaction As DbTransaction, ByRef SubGroupId As Integer)
      Insert(oss_alm_subgroup, transaction, String.Empty, SubGroupId)
   End Sub
   Public Shared Sub Insert(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
      Dim SubGroupId As Integer = 0
      Insert(oss_alm_subgroup, transaction, connectionStringName, SubGroupId)
   End Sub

   Public Shared Sub Insert(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal transaction As DbTransaction)
      Dim SubGroupId As Integer = 0
      Insert(oss_alm_subgroup, transaction, String.Empty, SubGroupId)
   End Sub

#End Region

#Region "Main Insert Method"

   ''' <summary>
   ''' Sends every column except SubGroupId, so that column is expected to be generated by the
   ''' database. The generated key comes back through the ByRef SubGroupId, and model fields that
   ''' hold Nothing are written as SQL NULL.
   ''' </summary>
   Public Shared Sub Insert(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SubGroupId As Integer)

      Dim db As Database
      ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; Update, Delete
      ' and Retrieve repeat the same rule.
      If String.IsNullOrEmpty(connectionStringName) Then
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
         db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim sqlCmd As DbCommand
      Dim sqlQuery As StringBuilder = New StringBuilder()

      sqlQuery.Append("insert into oss_alm_SubGroup(")
      sqlQuery.Append("[GroupId], [SubGroupCode], [SubGroupName], [IsConsolidate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
      sqlQuery.Append(") values( ")
      ' BuildParameterName applies the provider's parameter naming, and the same call is repeated
      ' when each parameter is added, so placeholder and parameter names always match.
      sqlQuery.AppendFormat("{0}", db.BuildParameterName("GroupId"))
      sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SubGroupCode"))
      sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SubGroupName"))
      sqlQuery.AppendFormat(", {0}", db.BuildParameterName("IsConsolidate"))
      sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
      sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
      sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
      sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
      sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
      sqlQuery.Append(")")
      ' Running scope_identity() in the same batch returns the identity created by this insert.
      ' ExecuteScalar returns it as the first column of the first row, and CInt converts it to
      ' Integer.
      sqlQuery.Append(" select scope_identity()")

      sqlCmd = db.GetSqlStringCommand(sqlQuery.ToString())

   Dim tmpGroupId As Object
   ' Each property that holds Nothing is sent as DBNull.Value instead of being left out, because
   ' every placeholder in the values list needs a parameter.
   If oss_alm_subgroup.GroupId IsNot Nothing Then
      tmpGroupId= oss_alm_subgroup.GroupId
   Else
      tmpGroupId = DBNull.Value
   End If
   db.AddInParameter(sqlCmd, db.BuildParameterName("GroupId"), DbType.Int32, tmpGroupId)
	
	   Dim tmpSubGroupCode As Object
   If oss_alm_subgroup.SubGroupCode isNot Nothing Then
      tmpSubGroupCode= oss_alm_subgroup.SubGroupCode
   Else
      tmpSubGroupCode = DBNull.Value
   End If
   db.AddInParameter(sqlCmd, db.BuildParameterName("SubGroupCode"), DbType.String, tmpSubGroupCode)
	
	   Dim tmpSubGroupName As Object
   If oss_alm_subgroup.SubGroupName isNot Nothing Then
      tmpSubGroupName= oss_alm_subgroup.SubGroupName
   Else
      tmpSubGroupName = DBNull.Value
   End If
   db.AddInParameter(sqlCmd, db.BuildParameterName("SubGroupName"), DbType.String, tmpSubGroupName)
	
   Dim tmpIsConsolidate As Object
   If oss_alm_subgroup.IsConsolidate IsNot Nothing Then
      tmpIsConsolidate= oss_alm_subgroup.IsConsolidate
   Else
      tmpIsConsolidate = DBNull.Value
   End If
   db.AddInParameter(sqlCmd, db.BuildParameterName("IsConsolidate"), DbType.Boolean, tmpIsConsolidate)
	
	   Dim tmpRemarks As Object
   If oss_alm_subgroup.Remarks isNot Nothing Then
      tmpRemarks= oss_alm_subgroup.Remarks
   Else
      tmpRemarks = DBNull.Value
   End If
   db.AddInParameter(sqlCmd, db.BuildParameterName("Remarks"), DbType.String, tmpRemarks)
	
	   Dim tmpCreatedBy As Object
   If oss_alm_subgroup.CreatedBy IsNot Nothing Then
      tmpCreatedBy= oss_alm_subgroup.CreatedBy
   Else
      tmpCreatedBy = DBNull.Value
   End If
   db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpCreatedBy)
	
   Dim tmpCreatedOn As Object
   ' A CreatedOn equal to DateTime.MinValue is treated like no value and stored as NULL;
   ' LastModifiedOn below follows the same rule, and all other dates pass through unchanged.
   If oss_alm_subgroup.CreatedOn IsNot Nothing AndAlso oss_alm_subgroup.CreatedOn.Value <> DateTime.MinValue Then
      tmpCreatedOn= oss_alm_subgroup.CreatedOn
   Else
      tmpCreatedOn = DBNull.Value
   End If
   db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpCreatedOn)
	
	   Dim tmpLastModifiedBy As Object
   If oss_alm_subgroup.LastModifiedBy IsNot Nothing Then
      tmpLastModifiedBy= oss_alm_subgroup.LastModifiedBy
   Else
      tmpLastModifiedBy = DBNull.Value
   End If
   db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tmpLastModifiedBy)
	
   Dim tmpLastModifiedOn As Object
   If oss_alm_subgroup.LastModifiedOn IsNot Nothing AndAlso oss_alm_subgroup.LastModifiedOn.Value <> DateTime.MinValue Then
      tmpLastModifiedOn= oss_alm_subgroup.LastModifiedOn
   Else
      tmpLastModifiedOn = DBNull.Value
   End If
   db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpLastModifiedOn)
	
      Try

         If (transaction Is Nothing) Then
            ' Without a transaction the Database object supplies its own connection for this
            ' single call.
            SubGroupId = CInt(db.ExecuteScalar(sqlCmd))
         Else
            ' With a transaction the command runs on the transaction's connection, which the
            ' caller owns and must commit or roll back.
            SubGroupId = CInt(db.ExecuteScalar(sqlCmd, transaction))
         End If

      Catch ex As Exception

         Throw ex

      Finally
         ' close the connection if no active transaction
         If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
            ' The connection is closed only when no transaction was passed, so a caller's
            ' transaction keeps its connection open for further calls.
            sqlCmd.Connection.Close()
         End If

      End Try

   End Sub
#End Region

#End Region

#End Region

#Region "Update Method"

#Region "Update OverLoad Method"

   ''' <summary>
   ''' Updates the row whose SubGroupId matches the model, using the default connection and no
   ''' transaction, and returns the number of rows changed.
   ''' </summary>
   Public Shared Function Update(ByVal oss_alm_subgroup As oss_alm_SubGroup) As Integer
      Return Update(oss_alm_subgroup, Nothing, Nothing, String.Empty)
   End Function


   Public Shared Function Update(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal transaction As DbTransaction) As Integer
      Return Update(oss_alm_subgroup, Nothing, transaction, string.Empty)
   End Function

   Public Shared Function Update(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
      Return Update(oss_alm_subgroup, Nothing, transaction, connectionStringName)
   End Function

   ''' <summary>
   ''' The overloads that take criteria update every row matching that SQL condition, instead of
   ''' only the row with the model's SubGroupId.
   ''' </summary>
   Public Shared Function Update(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal criteria As String) As Integer
      Return Update(oss_alm_subgroup, criteria, Nothing, String.Empty)
   End Function

   Public Shared Function Update(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal criteria As String, ByVal connectionStringName As String) As Integer
      Return Update(oss_alm_subgroup, criteria, Nothing, connectionStringName)
   End Function

   Public Shared Function Update(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
      Return Update(oss_alm_subgroup, criteria, transaction, String.Empty)
   End Function

#End Region

#Region "Main Update Method"

   ''' <summary>
   ''' Builds a SET list from only the properties that are not Nothing, so a property left as
   ''' Nothing keeps its stored value. To write NULL into an Integer or date column, the caller sets
   ''' Int32.MinValue or DateTime.MinValue. Returns the row count from ExecuteNonQuery, or 0 without
   ''' running any command when no property is set.
   ''' </summary>
   Public Shared Function Update(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

         Dim db As Database
         If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

         Dim sqlCmd As DbCommand
         Dim sqlQuery As StringBuilder = New StringBuilder()

      If oss_alm_subgroup.GroupId IsNot Nothing Then
        ' The separator is added only when the builder already holds an assignment, so the first
        ' assignment gets no leading comma.
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
           sqlQuery.Append(", ")
        End If
         sqlQuery.AppendFormat("GroupId = {0}", db.BuildParameterName("GroupId"))
      End If
		
			If oss_alm_subgroup.SubGroupCode IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
           sqlQuery.Append(", ")
        End If
         sqlQuery.AppendFormat("SubGroupCode = {0}", db.BuildParameterName("SubGroupCode"))
      End If
		
			If oss_alm_subgroup.SubGroupName IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
           sqlQuery.Append(", ")
        End If
         sqlQuery.AppendFormat("SubGroupName = {0}", db.BuildParameterName("SubGroupName"))
      End If
		
			If oss_alm_subgroup.IsConsolidate IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
           sqlQuery.Append(", ")
        End If
         sqlQuery.AppendFormat("IsConsolidate = {0}", db.BuildParameterName("IsConsolidate"))
      End If
		
			If oss_alm_subgroup.Remarks IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
           sqlQuery.Append(", ")
        End If
         sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
      End If
		
			If oss_alm_subgroup.CreatedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
           sqlQuery.Append(", ")
        End If
         sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
      End If
		
			If oss_alm_subgroup.CreatedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
           sqlQuery.Append(", ")
        End If
         sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
      End If
		
			If oss_alm_subgroup.LastModifiedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
           sqlQuery.Append(", ")
        End If
         sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
      End If
		
			If oss_alm_subgroup.LastModifiedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
           sqlQuery.Append(", ")
        End If
         sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
      End If
		

		' No assignments means there is nothing to update. The check works only because the where
		' clause and the update prefix are not yet in the builder.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' With no criteria, the row is chosen by the model's SubGroupId. Example: with only
		' GroupId and Remarks set, the text becomes update oss_alm_SubGroup set GroupId = p1,
		' Remarks = p2 where SubGroupId = p3, where each p is a BuildParameterName result.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  SubGroupId = {0}", db.BuildParameterName("SubGroupId"))
		Else
			' The criteria string is copied as it stands after where, so it must be a complete SQL
			' condition that uses this table's columns and none of this method's parameters.
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		' The update prefix is inserted last because the emptiness test above depends on the
		' builder holding only assignments until then.
		sqlQuery.Insert(0, "update oss_alm_SubGroup set ")

         sqlCmd = db.GetSqlStringCommand(sqlQuery.ToString())

      ' Parameters are added under the same conditions that built the SET list, so each
      ' placeholder gets exactly one parameter.
      If oss_alm_subgroup.GroupId IsNot Nothing Then
         ' Int32.MinValue marks an Integer column to be set to NULL, because Nothing already means
         ' leave unchanged.
         If (oss_alm_subgroup.GroupId = System.Int32.MinValue)
            db.AddInParameter(sqlCmd, db.BuildParameterName("GroupId"), DbType.Int32, DBNull.Value)
         Else
            db.AddInParameter(sqlCmd, db.BuildParameterName("GroupId"), DbType.Int32, oss_alm_subgroup.GroupId)
         End If
      End If		

	   If oss_alm_subgroup.SubGroupCode IsNot Nothing Then
         db.AddInParameter(sqlCmd, db.BuildParameterName("SubGroupCode"), DbType.String, oss_alm_subgroup.SubGroupCode)
      End If		

	   If oss_alm_subgroup.SubGroupName IsNot Nothing Then
         db.AddInParameter(sqlCmd, db.BuildParameterName("SubGroupName"), DbType.String, oss_alm_subgroup.SubGroupName)
      End If		

      If oss_alm_subgroup.IsConsolidate IsNot Nothing Then
         db.AddInParameter(sqlCmd, db.BuildParameterName("IsConsolidate"), DbType.Boolean, oss_alm_subgroup.IsConsolidate)
      End If		

	   If oss_alm_subgroup.Remarks IsNot Nothing Then
         db.AddInParameter(sqlCmd, db.BuildParameterName("Remarks"), DbType.String, oss_alm_subgroup.Remarks)
      End If		

      If oss_alm_subgroup.CreatedBy IsNot Nothing Then
         If (oss_alm_subgroup.CreatedBy = System.Int32.MinValue)
            db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
         Else
            db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, oss_alm_subgroup.CreatedBy)
         End If
      End If		

      If oss_alm_subgroup.CreatedOn IsNot Nothing Then
         ' DateTime.MinValue likewise writes NULL instead of being sent as a date.
         If (oss_alm_subgroup.CreatedOn = System.DateTime.MinValue)
            db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
         Else
            db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, oss_alm_subgroup.CreatedOn)
         End If
      End If		

      If oss_alm_subgroup.LastModifiedBy IsNot Nothing Then
         If (oss_alm_subgroup.LastModifiedBy = System.Int32.MinValue)
            db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
         Else
            db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oss_alm_subgroup.LastModifiedBy)
         End If
      End If		

      If oss_alm_subgroup.LastModifiedOn IsNot Nothing Then
         If (oss_alm_subgroup.LastModifiedOn = System.DateTime.MinValue)
            db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
         Else
            db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oss_alm_subgroup.LastModifiedOn)
         End If
      End If		

      ' The key parameter is added only when the where clause used the SubGroupId placeholder;
      ' criteria text carries its own values.
      If String.IsNullOrEmpty(criteria) Then
         db.AddInParameter(sqlCmd, db.BuildParameterName("SubGroupId"), DbType.Int32, oss_alm_subgroup.SubGroupId)
      End If

         Dim recordsAffected As Integer = 0

         Try

          If (transaction Is Nothing)
             recordsAffected = db.ExecuteNonQuery(sqlCmd)
          Else
             recordsAffected = db.ExecuteNonQuery(sqlCmd, transaction)
          End If

         Catch ex As Exception

            Throw ex

         Finally

            ' close the connection if no active transaction
            If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
               ' This follows the same closing rule as Insert, so a caller-supplied transaction
               ' keeps its connection.
               sqlCmd.Connection.Close()
            End If

         End Try

         Return recordsAffected

      End Function


#End Region

#End Region

#Region "Delete Method"

#Region "Delete Overload Method"

    ''' <summary>
    ''' Deletes by the model's SubGroupId; no other property of the model is read.
    ''' </summary>
    Public Shared Function Delete(ByVal oss_alm_subgroup As oss_alm_SubGroup) As Integer
         Return Delete(oss_alm_subgroup, Nothing, Nothing, string.Empty)
    End Function

    Public Shared Function Delete(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal transaction As DbTransaction) As Integer
        Return Delete(oss_alm_subgroup, Nothing, transaction, string.Empty)
    End Function


    Public Shared Function Delete(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(oss_alm_subgroup, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' The criteria overloads pass Nothing as the model, so they need a non-empty criteria string.
    ''' With empty criteria, the key path reads SubGroupId from the model.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, string.Empty)
    End Function


#End Region

#Region "Main Delete Method"

   ''' <summary>
   ''' Deletes either the row with the model's SubGroupId or every row matching the criteria, and
   ''' returns the number of rows removed. When criteria is empty, the model must not be Nothing.
   ''' </summary>
   Public Shared Function Delete(ByVal oss_alm_subgroup As oss_alm_SubGroup, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


         Dim db As Database
         If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
         Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
         End If

         Dim sqlCmd As DbCommand
         Dim sqlQuery As StringBuilder = New StringBuilder()
         sqlQuery.AppendFormat("delete from oss_alm_SubGroup")

         If String.IsNullOrEmpty(criteria) Then
           sqlQuery.AppendFormat(" where SubGroupId =  {0}", db.BuildParameterName("SubGroupId"))
         Else
           ' As in Update, the criteria text goes into the statement exactly as given.
           sqlQuery.AppendFormat(" where {0}", criteria)
         End If

         sqlCmd = db.GetSqlStringCommand(sqlQuery.ToString())

            If String.IsNullOrEmpty(criteria) Then
               db.AddInParameter(sqlCmd, db.BuildParameterName("SubGroupId"), DbType.Int32, oss_alm_subgroup.SubGroupId)
            End If

         Dim recordsaffected As Integer
         Try

            If (transaction Is Nothing) Then
               recordsaffected = db.ExecuteNonQuery(sqlCmd)
            Else
               recordsaffected = db.ExecuteNonQuery(sqlCmd, transaction)
            End If

         Catch ex As Exception

            Throw ex

         Finally

            ' close the connection if no active transaction
          If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
            sqlCmd.Connection.Close()
          End If

         End Try

         Return recordsaffected

      End Function

#End Region

#End Region

#Region "Select Method"


    ''' <summary>
    ''' Selects all columns of the matching rows, or of the whole table when criteria is empty, and
    ''' maps them with BuildList. The reader is closed in Finally whether the mapping succeeds or
    ''' throws.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of oss_alm_SubGroup)

      Dim selectQuery As String = "select * from oss_alm_SubGroup"

      If Not String.IsNullOrEmpty(criteria) Then
         selectQuery += " where " + criteria
      End If

      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
         db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dataReader As DbDataReader = Nothing

      Try
         ' ExecuteReader is called without a transaction, so this query always uses its own
         ' connection; the cast gives BuildList the DbDataReader it expects.
         dataReader = DirectCast(db.ExecuteReader(CommandType.Text, selectQuery), DbDataReader)
         Return BuildList(dataReader)

      Catch ex As Exception
         Throw ex
      Finally
         If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
            ' BuildList has already read every row before Finally runs, so closing the reader here
            ' loses nothing from the returned list.
            dataReader.Close()
         End If
      End Try
   End Function

    ''' <summary>
    ''' Returns every row of the table through the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of oss_alm_SubGroup)
      Return Retrieve(string.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of oss_alm_SubGroup)
        Return Retrieve(criteria, String.Empty)
    End Function


   ''' <summary>
   ''' Formats the integer key into criteria text, so 42 gives SubGroupId = 42. Returns the first
   ''' matching object, or Nothing when no row matches.
   ''' </summary>
   Public Shared Function RetrieveByKey(ByVal subgroupid As Integer, ByVal connectionStringName As String) As oss_alm_SubGroup
      Dim oss_alm_subgroupList As List(Of oss_alm_SubGroup) = Retrieve(String.Format("SubGroupId = {0}",subgroupid), connectionStringName)
      If oss_alm_subgroupList.Count = 0 Then
        Return Nothing
      End If
      Return oss_alm_subgroupList(0)
   End Function

   Public Shared Function RetrieveByKey(ByVal subgroupid As Integer) As oss_alm_SubGroup
      Return RetrieveByKey(subgroupid, String.Empty)
   End Function

#Region "Build List Method"

   ''' <summary>
   ''' Reads rows until Read returns False and creates one model per row. Columns are looked up by
   ''' name, so the result set must contain every column used here. A DBNull column leaves the
   ''' property at the new object's starting value, and non-null values are assigned from Object
   ''' through implicit conversion.
   ''' </summary>
   Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of oss_alm_SubGroup)
      Dim oss_alm_subgroupList As New List(Of oss_alm_SubGroup)()

      While dataReader.Read()
         Dim oss_alm_subgroup As New oss_alm_SubGroup()
      If Not IsDBNull(dataReader("SubGroupId")) Then
         oss_alm_subgroup.SubGroupId = dataReader("SubGroupId")
      End If
		
		 	If Not IsDBNull(dataReader("GroupId")) Then
			oss_alm_subgroup.GroupId = dataReader("GroupId")
end if
      If Not IsDBNull(dataReader("SubGroupCode")) Then
         oss_alm_subgroup.SubGroupCode = dataReader("SubGroupCode")
      End If
		
		 	If Not IsDBNull(dataReader("SubGroupName")) Then
			oss_alm_subgroup.SubGroupName = dataReader("SubGroupName")
end if
	If Not IsDBNull(dataReader("IsConsolidate")) Then
			oss_alm_subgroup.IsConsolidate = dataReader("IsConsolidate")
end if
      If Not IsDBNull(dataReader("Remarks")) Then
         oss_alm_subgroup.Remarks = dataReader("Remarks")
      End If
		
		 	If Not IsDBNull(dataReader("CreatedBy")) Then
			oss_alm_subgroup.CreatedBy = dataReader("CreatedBy")
end if
	If Not IsDBNull(dataReader("CreatedOn")) Then
			oss_alm_subgroup.CreatedOn = dataReader("CreatedOn")
end if
	If Not IsDBNull(dataReader("LastModifiedBy")) Then
			oss_alm_subgroup.LastModifiedBy = dataReader("LastModifiedBy")
end if
	If Not IsDBNull(dataReader("LastModifiedOn")) Then
			oss_alm_subgroup.LastModifiedOn = dataReader("LastModifiedOn")
end if
		oss_alm_subgroupList.Add(oss_alm_subgroup)
      End While

      Return oss_alm_subgroupList
   End Function
#End Region

#Region "To List Of Object"
   ''' <summary>
   ''' Converts a DataTable to models by setting each public property from the column with the same
   ''' name, so the table needs a column for every property. A DBNull cell sets the property to
   ''' Nothing, and an empty table returns Nothing instead of an empty list.
   ''' </summary>
   Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of oss_alm_SubGroup)

      If dt.Rows.Count = 0 Then
        Return Nothing
      End If
      Dim oss_alm_subgroupList As New List(Of oss_alm_SubGroup)()
      Dim  oss_alm_subgroup As oss_alm_SubGroup = New oss_alm_SubGroup()
      Dim dr As DataRow
      ' Property metadata is read once from this first instance and reused for every row; each row
      ' still gets a fresh object.
      Dim propertyinfo As PropertyInfo() = oss_alm_subgroup.GetType().GetProperties()

      For i As Integer = 0 To dt.Rows.Count - 1 Step 1
          dr = dt.Rows(i)
          oss_alm_subgroup = New oss_alm_SubGroup()
          For Each pi As PropertyInfo In propertyinfo
          If dr(pi.Name) Is DBNull.Value Then
              pi.SetValue(oss_alm_subgroup, Nothing, Nothing)
          Else
              pi.SetValue(oss_alm_subgroup, dr(pi.Name), Nothing)
          End If
          Next
          oss_alm_subgroupList.Add(oss_alm_subgroup)

      Next

      oss_alm_subgroup = Nothing
      propertyinfo = Nothing
      Return oss_alm_subgroupList

   End Function
#End Region

#End Region

#Region "To DataTable"

   ''' <summary>
   ''' Builds a DataTable with one column per public property of the first item's type and one row
   ''' per item, writing DBNull where a property returns Nothing. An empty list returns Nothing.
   ''' </summary>
   Public Shared Function ToDataTable(ByVal oss_alm_subgroupList As List(Of oss_alm_SubGroup)) As DataTable

     If oss_alm_subgroupList.Count = 0 Then
                Return Nothing
            End If
      Dim  oss_alm_subgroup As oss_alm_SubGroup
      Dim dt As DataTable
      Dim dr As DataRow
      Dim propertyinfo As PropertyInfo() = oss_alm_subgroupList(0).GetType().GetProperties()
      dt = New DataTable()
      Dim i As Integer = 0
      While i < propertyinfo.Length
        Dim pi As PropertyInfo = propertyinfo(i)
    ' For a generic property type, the name (for example System.Nullable`1[System.Int32]) is cut
    ' at the first bracket and its brackets are stripped, giving System.Int32 as the column type.
    ' GetType is called with throwOnError False and ignoreCase True.
    if pi.PropertyType.IsGenericType
        dt.Columns.Add(new DataColumn(pi.Name , system.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[","").Replace("]",""), False, True)))
    Else
         dt.Columns.Add(new DataColumn(pi.Name , pi.PropertyType))
    End If
         i += 1
      End While
      i = 0
      ' Rows are filled in list order with the same property array that defined the columns, so
      ' every row cell has a matching column by name.
      While i < oss_alm_subgroupList.Count
        oss_alm_subgroup = oss_alm_subgroupList(i)
        dr = dt.NewRow()
        For Each pi As PropertyInfo In propertyinfo
            If pi.GetValue(oss_alm_subgroup, Nothing) Is Nothing Then
                dr(pi.Name) = DBNull.Value
            Else
                dr(pi.Name) = pi.GetValue(oss_alm_subgroup, Nothing)
            End If
            
        Next
        dt.Rows.Add(dr)
         i += 1
      End While
      dr = Nothing
      propertyinfo = Nothing
      Return dt
   End Function
#End Region

End Class
End Namespace
