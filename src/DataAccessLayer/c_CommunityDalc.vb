#Region " Imports "
 
Imports System
Imports System.Data
Imports System.Text

Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection

#End Region


Namespace DataAccessLayer 
#Region "c_CommunityDalc"
	''' <summary>
    ''' c_CommunityDalc Dalc Class.
	''' </summary>
	Public Class c_CommunityDalc

#Region "Insert Methods"

#Region "Insert Method(s) Including Transaction Scope Object"
		''' <summary>
    	''' Insert a c_Community object in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to insert.</param>		
		Public Shared Sub Insert(ByVal c_community As Model.c_Community)

            Dim CommunityId As Integer = 0
            Insert(c_community, Nothing, String.Empty, CommunityId)
        End Sub
		''' <summary>
		''' Inserts a c_Community object in the database, using a specific connection string.
		''' </summary>
		''' <param name="c_community">c_Community object to insert.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
		Public Shared Sub Insert(ByVal c_community As Model.c_Community, ByVal connectionStringName As String)

            Dim CommunityId As Integer = 0
            Insert(c_community, Nothing, connectionStringName, CommunityId)
        End Sub
		''' <summary>
    	''' Insert a c_Community object in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to insert.</param>		
		''' <param name="CommunityId">Int32  object to insert.</param>
		Public Shared Sub Insert(ByVal c_community As Model.c_Community, ByRef CommunityId As Integer)

            Insert(c_community, Nothing, String.Empty, CommunityId)
        End Sub
		''' <summary>
		''' Inserts a c_Community object in the database, using a specific connection string.
		''' </summary>
		''' <param name="c_community">c_Community object to insert.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
		''' <param name="CommunityId">Int32  object to insert.</param>
		Public Shared Sub Insert(ByVal c_community As Model.c_Community, ByVal connectionStringName As String, ByRef CommunityId As Integer)

            Insert(c_community, Nothing, connectionStringName, CommunityId)
        End Sub
		''' <summary>
    	''' Insert a c_Community object in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to insert.</param>		
		''' <param name="transaction">Transaction object to be used for the insert operation.</param>
		''' <param name="CommunityId">Int32  object to insert.</param>
		Public Shared Sub Insert(ByVal c_community As Model.c_Community, ByVal transaction As System.Data.Common.DbTransaction, ByRef CommunityId As Integer)

            Insert(c_community, transaction, String.Empty, CommunityId)
        End Sub
		''' <summary>
		''' Inserts a c_Community object in the database, using a specific connection string.
		''' </summary>
		''' <param name="c_community">c_Community object to insert.</param>
		''' <param name="transaction">Transaction object to be used for the insert operation.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
		Public Shared Sub Insert(ByVal c_community As Model.c_Community, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

            Dim CommunityId As Integer = 0
            Insert(c_community, transaction, connectionStringName, CommunityId)
        End Sub
#End Region

#Region "Insert Method(s) without Transaction Scope Object"
		''' <summary>
    	''' Insert a c_Community object in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to insert.</param>		
		''' <param name="transaction">Transaction object to be used for the insert operation.</param>
		Public Shared Sub Insert(ByVal c_community As Model.c_Community, ByVal transaction As System.Data.Common.DbTransaction)

            Dim CommunityId As Integer = 0
            Insert(c_community, transaction, String.Empty, CommunityId)
        End Sub
		''' <summary>
		''' Inserts a c_Community object in the database, using a specific connection string.
		''' </summary>
		''' <param name="c_community">c_Community object to insert.</param>
		''' <param name="transaction">Transaction object to be used for the insert operation.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>		
		''' <param name="CommunityId">Int32  object to insert.</param>
		Public Shared Sub Insert(ByVal c_community As Model.c_Community, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef CommunityId As Integer)

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim tmpDbCommand As DbCommand
            Dim tmpDbParamValue As Object

            Dim sqlText As StringBuilder = New StringBuilder()

            sqlText.Append("insert into c_Community(")

            sqlText.Append("[CommunityName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlText.Append(") values( ")
            sqlText.AppendFormat("{0}", db.BuildParameterName("CommunityName"))

            sqlText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))

            sqlText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))

            sqlText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))

            sqlText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))


            sqlText.Append(")")
            sqlText.Append(" select scope_identity()")

            tmpDbCommand = db.GetSqlStringCommand(sqlText.ToString)

            If (c_community.CommunityName IsNot Nothing) Then
                tmpDbParamValue = c_community.CommunityName
            Else
                tmpDbParamValue = DBNull.Value
            End If
            db.AddInParameter(tmpDbCommand, db.BuildParameterName("CommunityName"), DbType.String, tmpDbParamValue)

            If (c_community.CreatedBy.HasValue) Then
                tmpDbParamValue = c_community.CreatedBy
            Else
                tmpDbParamValue = DBNull.Value
            End If
            db.AddInParameter(tmpDbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpDbParamValue)

            If (c_community.CreatedOn.HasValue AndAlso c_community.CreatedOn.Value <> DateTime.MinValue) Then
                tmpDbParamValue = c_community.CreatedOn
            Else
                tmpDbParamValue = DBNull.Value
            End If
            db.AddInParameter(tmpDbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpDbParamValue)

            If (c_community.LastModifiedBy.HasValue) Then
                tmpDbParamValue = c_community.LastModifiedBy
            Else
                tmpDbParamValue = DBNull.Value
            End If
            db.AddInParameter(tmpDbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tmpDbParamValue)

            If (c_community.LastModifiedOn.HasValue AndAlso c_community.LastModifiedOn.Value <> DateTime.MinValue) Then
                tmpDbParamValue = c_community.LastModifiedOn
            Else
                tmpDbParamValue = DBNull.Value
            End If
            db.AddInParameter(tmpDbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpDbParamValue)

            Try
                If (transaction Is Nothing) Then
                    CommunityId = db.ExecuteScalar(tmpDbCommand)
                Else
                    CommunityId = db.ExecuteScalar(tmpDbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex

            Finally

                If (transaction Is Nothing AndAlso tmpDbCommand.Connection IsNot Nothing AndAlso tmpDbCommand.Connection.State = ConnectionState.Open) Then
                    tmpDbCommand.Connection.Close()
                End If

            End Try
        End Sub
#End Region

#End Region

#Region "Update Methods"

#Region "Update(c_community transaction) Method(s)"

		''' <summary>
		''' Update a c_Community object in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to update.</param>
		Public Shared Function Update (ByVal c_community As Model.c_Community) As Integer
            Return Update(c_community, Nothing, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Update a c_Community object in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to update.</param>
		''' <param name="transaction">Transaction object to be used for the update operation.</param>
        Public Shared Function Update (ByVal c_community As Model.c_Community, ByVal transaction as System.Data.Common.DbTransaction) As Integer
            Return Update(c_community, Nothing, transaction, String.Empty)
		End Function
		''' <summary>
		''' Update a c_Community object in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to update.</param>
		''' <param name="transaction">Transaction object to be used for the update operation.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
        Public Shared Function Update(ByVal c_community As Model.c_Community, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(c_community, Nothing, transaction, connectionStringName)
        End Function

#End Region

#Region "Update(c_community Criteria) Method(s)"
		''' <summary>
		''' UpdateList a c_Community collection of objects in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to update.</param>
		''' <param name="criteria">A Criteria object containing the columns and conditions to be updated on the database</param>
        Public Shared Function Update (ByVal c_community As Model.c_Community, ByVal criteria As String) As Integer
            Return Update(c_community, criteria, Nothing, String.Empty)
		End Function

        ''' <summary>
        ''' Update a c_Community collection of objects in the database.
        ''' </summary>
        ''' <param name="c_community">c_Community object to update.</param>
        ''' <param name="criteria">A Criteria object containing the columns and conditions to be updated on the database</param>
        ''' <param name="connectionStringName">ConnectionString Key Name.</param>
        Public Shared Function Update(ByVal c_community As Model.c_Community, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(c_community, criteria, Nothing, connectionStringName)
        End Function

		''' <summary>
		''' UpdateList a c_Community object in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to update.</param>
		''' <param name="criteria">A Criteria object containing the columns and conditions to be updated on the database</param>		
		''' <param name="transaction">Transaction object to be used for the update operation.</param>
        Public Shared Function Update(ByVal c_community As Model.c_Community, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(c_community, criteria, transaction, String.Empty)
        End Function

		''' <summary>
        ''' Update a c_Community object in the database.
		''' </summary>
		''' <param name="c_community">c_Community object to update.</param>
		''' <param name="criteria">A Criteria object containing the columns and conditions to be updated on the database</param>		
		''' <param name="transaction">Transaction object to be used for the update operation.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
		Public Shared Function Update (ByVal c_community As Model.c_Community, ByVal criteria As String, ByVal transaction as System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim tmpDbCommand As DbCommand

			Dim sqlText As StringBuilder = New StringBuilder()

            If (c_community.CommunityName IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlText.ToString) Then sqlText.Append(", ")
                sqlText.AppendFormat("CommunityName = {0}", db.BuildParameterName("CommunityName"))
            End If

            If (c_community.CreatedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlText.ToString) Then sqlText.Append(", ")
                sqlText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            
            If (c_community.CreatedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlText.ToString) Then sqlText.Append(", ")
                sqlText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            
            If (c_community.LastModifiedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlText.ToString) Then sqlText.Append(", ")
                sqlText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            
            If (c_community.LastModifiedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlText.ToString) Then sqlText.Append(", ")
                sqlText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            
            If sqlText.Length = 0 Then Return 0

			If  String.IsNullOrEmpty(criteria) then
			sqlText.AppendFormat("  where  CommunityId = {0}", db.BuildParameterName("CommunityId"))
            Else
            sqlText.AppendFormat(" where {0}", criteria)
            End If
			
			sqlText.Insert(0, "update c_Community set ")

			tmpDbCommand = db.GetSqlStringCommand(sqlText.ToString)

            If (c_community.CommunityName IsNot Nothing) Then
                db.AddInParameter(tmpDbCommand, db.BuildParameterName("CommunityName"), DbType.String, c_community.CommunityName)
            End If

            If (c_community.CreatedBy.HasValue) Then
                If (c_community.CreatedBy = Integer.MinValue) Then
                    db.AddInParameter(tmpDbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(tmpDbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_community.CreatedBy)
                End If
            End If

            If (c_community.CreatedOn.HasValue) Then
                If (c_community.CreatedOn = DateTime.MinValue) Then
                    db.AddInParameter(tmpDbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(tmpDbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_community.CreatedOn)
                End If
            End If

            If (c_community.LastModifiedBy.HasValue) Then
                If (c_community.LastModifiedBy = Integer.MinValue) Then
                    db.AddInParameter(tmpDbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(tmpDbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_community.LastModifiedBy)
                End If
            End If

            If (c_community.LastModifiedOn.HasValue) Then
                If (c_community.LastModifiedOn = DateTime.MinValue) Then
                    db.AddInParameter(tmpDbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(tmpDbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_community.LastModifiedOn)
                End If
            End If

			If  String.IsNullOrEmpty(criteria) then
			db.AddInParameter(tmpDbCommand, db.BuildParameterName("CommunityId"), DbType.Int32, c_community.CommunityId)
			End If
			

			Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(tmpDbCommand)
                Else
                    Return db.ExecuteNonQuery(tmpDbCommand, transaction)
                End If

			Catch ex As Exception

                Throw ex

			Finally

                If (transaction Is Nothing AndAlso tmpDbCommand.Connection IsNot Nothing AndAlso tmpDbCommand.Connection.State = ConnectionState.Open) Then
                    tmpDbCommand.Connection.Close()
                End If

			End Try

		End Function
#End Region

#End Region

#Region "Delete Methods"

#Region "Delete(c_community transaction) Method(s)"
		''' <summary>
		''' Delete a c_Community object from the database.
		''' </summary>
		''' <param name="c_community">c_Community object to delete.</param>
		Public Shared Function Delete (ByVal c_community As Model.c_Community) As Integer
			Return Delete(c_community, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Delete a c_Community object from the database.
		''' </summary>
		''' <param name="c_community">c_Community object to Delete.</param>
		''' <param name="transaction">Transaction object to be used for the Delete operation.</param>
		Public Shared Function Delete (ByVal c_community As Model.c_Community, ByVal transaction as System.Data.Common.DbTransaction) As Integer
			Return Delete(c_community, Nothing, transaction, String.Empty)
		End Function
		''' <summary>
		''' Delete a c_Community object from the database.
		''' </summary>
		''' <param name="c_community">c_Community object to Delete.</param>
		''' <param name="transaction">Transaction object to be used for the Delete operation.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
		Public Shared Function Delete (ByVal c_community As Model.c_Community,  ByVal transaction as System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(c_community, Nothing, transaction, connectionStringName)
		End Function
#End Region

#Region "Delete(c_community Criteria) Method(s)"

		''' <summary>
		''' Delete a c_Community object from the database, based on a specific delete criteria.
		''' </summary>
		''' <param name="criteria">Data criteria.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing,  String.Empty)
        End Function

		''' <summary>
		''' Delete a c_Community object from the database, based on a specific delete criteria, using a specific connection string.
		''' </summary>
		''' <param name="criteria">Data criteria.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
		Public Shared Function Delete (ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		''' <summary>
		''' Delete a c_Community object from the database, based on a specific delete criteria,  using a specific transaction object.
		''' </summary>
		''' <param name="criteria">Data criteria.</param>
		''' <param name="transaction">Transaction object to be used for the Delete operation.</param>
		Public Shared Function Delete (ByVal criteria As String, ByVal transaction as System.Data.Common.DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		''' <summary>
		''' Delete a c_Community object from the database, based on a specific Criteria object, using a specific transaction object and a specific connection string.
		''' </summary>
		''' <param name="criteria">Data criteria.</param>
		''' <param name="transaction">Transaction object to be used for the Delete operation.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
		Public Shared Function Delete (ByVal c_community As Model.c_Community, ByVal criteria As String, ByVal transaction as System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim tmpDbCommand As DbCommand

            Dim sqlText As StringBuilder = New StringBuilder()

			sqlText.AppendFormat("delete from c_Community")


			If  String.IsNullOrEmpty(criteria) then
			    sqlText.AppendFormat(" where CommunityId =  {0}" , db.BuildParameterName("CommunityId"))
            Else
		        sqlText.AppendFormat(" where {0}",  criteria)
            End If
			
			tmpDbCommand = db.GetSqlStringCommand(sqlText.ToString)

			If  String.IsNullOrEmpty(criteria) then
				db.AddInParameter(tmpDbCommand, db.BuildParameterName("CommunityId"), DbType.Int32, c_community.CommunityId)
			End If
			

			Try
				If transaction Is Nothing Then
					Return  db.ExecuteNonQuery(tmpDbCommand)
				Else
					Return  db.ExecuteNonQuery(tmpDbCommand, transaction)
				End If

			Catch ex As Exception

				Throw ex

			Finally

                If (transaction Is Nothing AndAlso tmpDbCommand.Connection IsNot Nothing AndAlso tmpDbCommand.Connection.State = ConnectionState.Open) Then
                    tmpDbCommand.Connection.Close()
                End If

			End Try

        End Function

#End Region

#End Region

#Region "Retrieve Methods"

#Region "Retrieve(c_community Criteria) Method(s)"

		''' <summary>
        ''' Retrieve a list of c_Community objects from the database based on specific data criteria, using a specific connection string.
		''' </summary>		
		''' <param name="criteria">Data criteria.</param>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
		Public Shared Function Retrieve (ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Model.c_Community)
			
			Dim db As Database

			Dim tmpDbCommand As System.Data.Common.DbDataReader

			Dim selectClause As String = "select * from c_Community"
			
			If  Not String.IsNullOrEmpty(criteria) then
			selectClause += " where " & criteria
            End If
		
			If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			tmpDbCommand = Nothing
			
			Try
				
				tmpDbCommand = db.ExecuteReader(CommandType.Text, selectClause)
				
				Return BuildList(tmpDbCommand)
			
			Catch ex As Exception
			
				Throw ex
			
			Finally
			
                If (tmpDbCommand IsNot Nothing AndAlso Not tmpDbCommand.IsClosed) Then
                    tmpDbCommand.Close()
                End If
			
			End Try
			
		End Function
		''' <summary>
		''' Retrieve a list of c_Community objects from the database 
		''' </summary>		
		Public Shared Function Retrieve () As System.Collections.Generic.List(Of Model.c_Community)
			
			Return Retrieve(String.Empty, String.Empty)
		
		End Function
		''' <summary>
		''' Retrieve a list of c_Community objects from the database based on specific  criteria.
		''' </summary>
		''' <param name="criteria">Data criteria.</param>
		Public Shared Function Retrieve (ByVal criteria As String) As System.Collections.Generic.List(Of Model.c_Community)
			
			Return Retrieve(criteria, String.Empty)
		
        End Function
#End Region

#Region "RetrieveByKey(c_community Criteria) Method(s)"
		
		''' <summary>
		''' Retrieve a single object from the database based on the primary key(s).
		''' </summary>
		''' <param name="connectionStringName">ConnectionString Key Name.</param>
        Public Shared Function RetrieveByKey(ByVal communityid As Integer, ByVal connectionStringName As String) As Model.c_Community

            Dim c_communityList As System.Collections.Generic.List(Of Model.c_Community)
            c_communityList = Retrieve(String.Format("CommunityId = {0}", communityid), connectionStringName)

            If c_communityList.Count = 0 Then
                Return Nothing
            End If

            Return c_communityList(0)

		End Function
		''' <summary>
		''' Retrieve a single object from the database based on the primary key(s).
		''' </summary>
        Public Shared Function RetrieveByKey(ByVal communityid As Integer) As Model.c_Community

            Return RetrieveByKey(communityid, String.Empty)

        End Function

#End Region

#End Region

#Region "Helper Methods"

#Region "BuildList Method"

		''' <summary>
		''' Private helper method used to build a collection of .c_Community objects from the data provided by the input parameter.
		''' </summary>
		''' <param name="dataReader">Data provider.</param>
        Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As System.Collections.Generic.List(Of Model.c_Community)

            Dim c_communityList As System.Collections.Generic.List(Of Model.c_Community) = New System.Collections.Generic.List(Of Model.c_Community)()
            Dim c_community As Model.c_Community
			
			While dataReader.Read()
			    c_community = New Model.c_Community()
				
				If Not IsDBNull(dataReader("CommunityId")) Then c_community.CommunityId = dataReader("CommunityId")
				If Not IsDBNull(dataReader("CommunityName")) Then c_community.CommunityName = dataReader("CommunityName")
				If Not IsDBNull(dataReader("CreatedBy")) Then c_community.CreatedBy = dataReader("CreatedBy")
				If Not IsDBNull(dataReader("CreatedOn")) Then c_community.CreatedOn = dataReader("CreatedOn")
				If Not IsDBNull(dataReader("LastModifiedBy")) Then c_community.LastModifiedBy = dataReader("LastModifiedBy")
				If Not IsDBNull(dataReader("LastModifiedOn")) Then c_community.LastModifiedOn = dataReader("LastModifiedOn")
				c_communityList.Add(c_community)
			End While

            BuildList = c_communityList

		End Function
#End Region

      
Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.c_Community)
	if dt.Rows.Count = 0 then 
	return Nothing
	end if 
		Dim c_communityList As New List(Of Model.c_Community)()
		Dim c_community As New Model.c_Community()
		
		Dim c_communityPropertyInfo As System.Reflection.PropertyInfo() = c_community.[GetType]().GetProperties()
		
		For rowIndex As Integer = 0 To dt.Rows.Count - 1
			Dim tempRow As DataRow = dt.Rows(rowIndex)
		
			c_community = New Model.c_Community()

			For Each info As PropertyInfo In c_communityPropertyInfo
				If tempRow(info.Name) Is DBNull.Value Then
					info.SetValue(c_community, Nothing, Nothing)
				Else
					info.SetValue(c_community, tempRow(info.Name), Nothing)
				End If
			Next
			c_communityList.Add(c_community)
		Next

		c_community = Nothing
		c_communityPropertyInfo = Nothing
		Return c_communityList
	End Function

Public Shared Function ToDataTable(ByVal c_communityList As List(Of Model.c_Community)) As DataTable
	if c_communityList.Count = 0 then 
	return Nothing
	end if
		Dim c_communityPropertyInfo As PropertyInfo() = c_communityList(0).[GetType]().GetProperties()

		Dim dt As New DataTable()
		Dim dr As DataRow

		For propertyIndex As Integer = 0 To c_communityPropertyInfo.Length - 1
			Dim info As PropertyInfo = c_communityPropertyInfo(propertyIndex)

			If info.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(info.Name, System.Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
			End If
		Next

		For rowIndex As Integer = 0 To c_communityList.Count - 1
			Dim c_community As Model.c_Community = c_communityList(rowIndex)
			dr = dt.NewRow()

			For propertyIndex As Integer = 0 To c_communityPropertyInfo.Length - 1
				Dim info As PropertyInfo = c_communityPropertyInfo(propertyIndex)


				If info.GetValue(c_community, Nothing) Is Nothing Then
					dr(info.Name) = DBNull.Value
				Else
					dr(info.Name) = info.GetValue(c_community, Nothing)
				End If
			Next

			dt.Rows.Add(dr)
		Next

		dr = Nothing
		c_communityPropertyInfo = Nothing
		Return dt
	End Function

#End Region

End Class
#End Region


End Namespace
