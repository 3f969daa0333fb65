Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Namespace DataAccessLayer
    Public Class x_NHFColLedgerMappingDalc
#Region "Insert Overloads"


        Public Shared Sub Insert(x_nhfcolledgermapping As x_NHFColLedgerMapping)
            Dim NHFColLedgerMappingId As Integer = 0
            Insert(x_nhfcolledgermapping, Nothing, String.Empty, NHFColLedgerMappingId)
        End Sub

        Public Shared Sub Insert(x_nhfcolledgermapping As x_NHFColLedgerMapping, connectionStringName As String)
            Dim NHFColLedgerMappingId As Integer = 0
            Insert(x_nhfcolledgermapping, Nothing, connectionStringName, NHFColLedgerMappingId)
        End Sub

        Public Shared Sub Insert(x_nhfcolledgermapping As x_NHFColLedgerMapping, ByRef NHFColLedgerMappingId As Integer)
            Insert(x_nhfcolledgermapping, Nothing, String.Empty, NHFColLedgerMappingId)
        End Sub

        Public Shared Sub Insert(x_nhfcolledgermapping As x_NHFColLedgerMapping, connectionStringName As String, ByRef NHFColLedgerMappingId As Integer)
            Insert(x_nhfcolledgermapping, Nothing, connectionStringName, NHFColLedgerMappingId)
        End Sub

        Public Shared Sub Insert(x_nhfcolledgermapping As x_NHFColLedgerMapping, transaction As DbTransaction, ByRef NHFColLedgerMappingId As Integer)
            Insert(x_nhfcolledgermapping, transaction, String.Empty, NHFColLedgerMappingId)
        End Sub


        Public Shared Sub Insert(x_nhfcolledgermapping As x_NHFColLedgerMapping, transaction As DbTransaction, connectionStringName As String)
            Dim NHFColLedgerMappingId As Integer = 0
            Insert(x_nhfcolledgermapping, transaction, connectionStringName, NHFColLedgerMappingId)
        End Sub

        Public Shared Sub Insert(x_nhfcolledgermapping As x_NHFColLedgerMapping, transaction As DbTransaction)
            Dim NHFColLedgerMappingId As Integer = 0
            Insert(x_nhfcolledgermapping, transaction, String.Empty, NHFColLedgerMappingId)
        End Sub


#End Region

#Region "Insert"

        ''' <summary>
        '''	Insert a row in the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to insert.</param>
        ''' <param name="transaction">The DbTransaction object to use to insert the object.</param>
        ''' <param name="connectionStringName">The name of the database connection string. </param>
        ''' <param name="NHFColLedgerMappingId">Receives the identity of the inserted row.</param>
        Public Shared Sub Insert(x_nhfcolledgermapping As x_NHFColLedgerMapping, transaction As DbTransaction, connectionStringName As String, ByRef NHFColLedgerMappingId As Integer)
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim columnValue As Object

            Dim sqlInsert As New StringBuilder


            sqlInsert.Append("insert into x_NHFColLedgerMapping(")
            sqlInsert.Append("[NHFCollectionId], [LedgerId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlInsert.Append(") values( ")
            sqlInsert.AppendFormat("{0}", db.BuildParameterName("NHFCollectionId"))
            sqlInsert.AppendFormat(",{0}", db.BuildParameterName("LedgerId"))
            sqlInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))

            sqlInsert.Append(")")
            sqlInsert.Append(" select scope_identity()")

            sqlCommand = db.GetSqlStringCommand(sqlInsert.ToString())

            If x_nhfcolledgermapping.NHFCollectionId.HasValue Then
                columnValue = x_nhfcolledgermapping.NHFCollectionId
            Else
                columnValue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, columnValue)

            If x_nhfcolledgermapping.LedgerId.HasValue Then
                columnValue = x_nhfcolledgermapping.LedgerId
            Else
                columnValue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("LedgerId"), DbType.Int32, columnValue)

            If x_nhfcolledgermapping.CreatedBy.HasValue Then
                columnValue = x_nhfcolledgermapping.CreatedBy
            Else
                columnValue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, columnValue)

            If x_nhfcolledgermapping.CreatedOn.HasValue AndAlso x_nhfcolledgermapping.CreatedOn.Value <> DateTime.MinValue Then
                columnValue = x_nhfcolledgermapping.CreatedOn
            Else
                columnValue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, columnValue)

            If x_nhfcolledgermapping.LastModifiedBy.HasValue Then
                columnValue = x_nhfcolledgermapping.LastModifiedBy
            Else
                columnValue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, columnValue)

            If x_nhfcolledgermapping.LastModifiedOn.HasValue AndAlso x_nhfcolledgermapping.LastModifiedOn.Value <> DateTime.MinValue Then
                columnValue = x_nhfcolledgermapping.LastModifiedOn
            Else
                columnValue = DBNull.Value
            End If

            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, columnValue)
            Try

                If transaction Is Nothing Then
                    NHFColLedgerMappingId = CInt(db.ExecuteScalar(sqlCommand))
                Else
                    NHFColLedgerMappingId = CInt(db.ExecuteScalar(sqlCommand, transaction))
                End If
            Catch e As Exception
                Throw e
            Finally
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
        End Sub


#End Region

#Region "Update Overloads"

        ''' <summary>
        '''	Update a row in the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to update.</param>
        ''' <returns>An integer value, indicate the number of rows affected by the update action.</returns>
        Public Shared Function Update(x_nhfcolledgermapping As x_NHFColLedgerMapping) As Integer
            Return Update(x_nhfcolledgermapping, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        '''	Update a row in the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to update.</param>
        ''' <param name="transaction">The DbTransaction object to use to update the object.</param>
        ''' <returns>An integer value, indicate the number of rows affected by the update action.</returns>
        Public Shared Function Update(x_nhfcolledgermapping As x_NHFColLedgerMapping, transaction As DbTransaction) As Integer
            Return Update(x_nhfcolledgermapping, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        '''	Update a row in the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to update.</param>
        ''' <param name="transaction">The DbTransaction object to use to update the object.</param>
        ''' <param name="connectionStringName">The name of the database connection string. </param>
        ''' <returns>An integer value, indicate the number of rows affected by the update action.</returns>
        Public Shared Function Update(x_nhfcolledgermapping As x_NHFColLedgerMapping, transaction As DbTransaction, connectionStringName As String) As Integer
            Return Update(x_nhfcolledgermapping, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        '''	Update a row in the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to update.</param>
        ''' <param name="criteria">Custom filter criteria for update action.</param>
        ''' <returns>An integer value, indicate the number of rows affected by the update action.</returns>
        Public Shared Function Update(x_nhfcolledgermapping As x_NHFColLedgerMapping, criteria As String) As Integer
            Return Update(x_nhfcolledgermapping, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        '''	Update a row in the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to update.</param>
        ''' <param name="criteria">Custom filter criteria for update action.</param>
        ''' <param name="connectionStringName">The name of the database connection string. </param>
        ''' <returns>An integer value, indicate the number of rows affected by the update action.</returns>
        Public Shared Function Update(x_nhfcolledgermapping As x_NHFColLedgerMapping, criteria As String, connectionStringName As String) As Integer
            Return Update(x_nhfcolledgermapping, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        '''	Update a row in the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to update.</param>
        ''' <param name="criteria">Custom filter criteria for update action.</param>
        ''' <param name="transaction">The DbTransaction object to use to update the object.</param>
        ''' <returns>An integer value, indicate the number of rows affected by the update action.</returns>
        Public Shared Function Update(x_nhfcolledgermapping As x_NHFColLedgerMapping, criteria As String, transaction As DbTransaction) As Integer
            Return Update(x_nhfcolledgermapping, criteria, transaction, String.Empty)
        End Function

#End Region

#Region "Update"

        ''' <summary>
        ''' Update a row in the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to update.</param>
        ''' <param name="criteria">Custom filter criteria for update action.</param>
        ''' <param name="transaction">The DbTransaction object to use to update the object.</param>
        ''' <returns>An integer value, indicate the number of rows affected by the update action.</returns>
        Public Shared Function Update(x_nhfcolledgermapping As x_NHFColLedgerMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As DbCommand
            Dim sqlUpdate As New StringBuilder


            If x_nhfcolledgermapping.NHFCollectionId.HasValue Then
                If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                    sqlUpdate.Append(", ")
                End If

                sqlUpdate.AppendFormat("NHFCollectionId = {0}", db.BuildParameterName("NHFCollectionId"))
            End If
            If x_nhfcolledgermapping.LedgerId.HasValue Then
                If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                    sqlUpdate.Append(", ")
                End If

                sqlUpdate.AppendFormat("LedgerId = {0}", db.BuildParameterName("LedgerId"))
            End If
            If x_nhfcolledgermapping.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                    sqlUpdate.Append(", ")
                End If

                sqlUpdate.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_nhfcolledgermapping.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                    sqlUpdate.Append(", ")
                End If

                sqlUpdate.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_nhfcolledgermapping.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                    sqlUpdate.Append(", ")
                End If

                sqlUpdate.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_nhfcolledgermapping.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                    sqlUpdate.Append(", ")
                End If

                sqlUpdate.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlUpdate.AppendFormat("  where  NHFColLedgerMappingId = {0}", db.BuildParameterName("NHFColLedgerMappingId"))
            Else
                sqlUpdate.AppendFormat(" where {0}", criteria)
            End If

            sqlUpdate.Insert(0, "update x_NHFColLedgerMapping set ")
            sqlCommand = db.GetSqlStringCommand(sqlUpdate.ToString())


            If x_nhfcolledgermapping.NHFCollectionId.HasValue Then
                If x_nhfcolledgermapping.NHFCollectionId.Value = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, x_nhfcolledgermapping.NHFCollectionId)
                End If
            End If
            If x_nhfcolledgermapping.LedgerId.HasValue Then
                If x_nhfcolledgermapping.LedgerId.Value = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LedgerId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LedgerId"), DbType.Int32, x_nhfcolledgermapping.LedgerId)
                End If
            End If
            If x_nhfcolledgermapping.CreatedBy.HasValue Then
                If x_nhfcolledgermapping.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_nhfcolledgermapping.CreatedBy)
                End If
            End If
            If x_nhfcolledgermapping.CreatedOn.HasValue Then
                If x_nhfcolledgermapping.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_nhfcolledgermapping.CreatedOn)
                End If
            End If
            If x_nhfcolledgermapping.LastModifiedBy.HasValue Then
                If x_nhfcolledgermapping.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_nhfcolledgermapping.LastModifiedBy)
                End If
            End If
            If x_nhfcolledgermapping.LastModifiedOn.HasValue Then
                If x_nhfcolledgermapping.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_nhfcolledgermapping.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("NHFColLedgerMappingId"), DbType.Int32, x_nhfcolledgermapping.NHFColLedgerMappingId)

            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch e As Exception
                Throw e
            Finally
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Delete Overloads"

        ''' <summary>
        '''	Deletes a row from the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to delete.</param>
        ''' <returns>An integer value, indicate the number of rows affected by the delete action.</returns>
        Public Shared Function Delete(x_nhfcolledgermapping As x_NHFColLedgerMapping) As Integer
            Return Delete(x_nhfcolledgermapping, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        '''	Deletes a row from the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to delete.</param>
        ''' <param name="transaction">The DbTransaction object to use to delete the object.</param>
        ''' <returns>An integer value, indicate the number of rows affected by the delete action.</returns>
        Public Shared Function Delete(x_nhfcolledgermapping As x_NHFColLedgerMapping, transaction As DbTransaction) As Integer
            Return Delete(x_nhfcolledgermapping, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        '''	Deletes a row from the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to delete.</param>
        ''' <param name="transaction">The DbTransaction object to use to delete the object.</param>
        ''' <param name="connectionStringName">The name of the database connection string. </param>
        ''' <returns>An integer value, indicate the number of rows affected by the delete action.</returns>
        Public Shared Function Delete(x_nhfcolledgermapping As x_NHFColLedgerMapping, transaction As DbTransaction, connectionStringName As String) As Integer
            Return Delete(x_nhfcolledgermapping, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        '''	Deletes a row from the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="criteria">Custom filter criteria for delete action.</param>
        ''' <returns>An integer value, indicate the number of rows affected by the delete action.</returns>
        Public Shared Function Delete(criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        '''	Deletes a row from the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="criteria">Custom filter criteria for delete action.</param>
        ''' <param name="connectionStringName">The name of the database connection string. </param>
        ''' <returns>An integer value, indicate the number of rows affected by the delete action.</returns>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        '''	Deletes a row from the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="criteria">Custom filter criteria for delete action.</param>
        ''' <param name="transaction">The DbTransaction object to use to delete the object.</param>
        ''' <returns>An integer value, indicate the number of rows affected by the delete action.</returns>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

#End Region

#Region "Delete"

        ''' <summary>
        '''	Deletes a row from the x_NHFColLedgerMapping table.
        ''' </summary>
        ''' <param name="x_nhfcolledgermapping">The x_NHFColLedgerMapping object to delete.</param>
        ''' <param name="criteria">Custom filter criteria for delete action.</param>
        ''' <param name="transaction">The DbTransaction object to use to delete the object.</param>
        ''' <param name="connectionStringName">The name of the database connection string. </param>
        ''' <returns>An integer value, indicate the number of rows affected by the delete action.</returns>
        Public Shared Function Delete(x_nhfcolledgermapping As x_NHFColLedgerMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand

            Dim sqlDelete As New StringBuilder
            sqlDelete.AppendFormat("delete from x_NHFColLedgerMapping")

            If String.IsNullOrEmpty(criteria) Then
                sqlDelete.AppendFormat(" where NHFColLedgerMappingId =  {0}", db.BuildParameterName("NHFColLedgerMappingId"))

            Else
                sqlDelete.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = db.GetSqlStringCommand(sqlDelete.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("NHFColLedgerMappingId"), DbType.Int32, x_nhfcolledgermapping.NHFColLedgerMappingId)

            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch e As Exception
                Throw e
            Finally
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Overloads"

        ''' <summary>
        '''	Retrieves a list of x_NHFColLedgerMapping objects.
        ''' </summary>
        ''' <returns>A list containing x_NHFColLedgerMapping objects.</returns>
        Public Shared Function Retrieve() As List(Of x_NHFColLedgerMapping)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        '''	Retrieves a list of x_NHFColLedgerMapping objects.
        ''' </summary>
        ''' <param name="criteria">Custom filter criteria for retrieval action.</param>
        ''' <returns>A list containing x_NHFColLedgerMapping objects.</returns>
        Public Shared Function Retrieve(criteria As String) As List(Of x_NHFColLedgerMapping)
            Return Retrieve(criteria, String.Empty)
        End Function
#End Region

#Region "Retrieve"

        ''' <summary>
        '''	Retrieves a list of x_NHFColLedgerMapping objects.
        ''' </summary>
        ''' <param name="criteria">Custom filter criteria for retrieval action.</param>
        ''' <param name="connectionStringName">The name of the database connection string.</param>
        ''' <returns>A list containing x_NHFColLedgerMapping objects.</returns>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_NHFColLedgerMapping)
            Dim query As String = "select * from x_NHFColLedgerMapping"

            If Not String.IsNullOrEmpty(criteria) Then
                query = query & " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As IDataReader = Nothing

            Try
                reader = db.ExecuteReader(CommandType.Text, query)
                Return BuildList(reader)
            Catch e As Exception
                Throw e
            Finally
                If reader IsNot Nothing AndAlso (Not reader.IsClosed) Then
                    reader.Close()
                End If
            End Try
        End Function

#End Region

#Region "RetrieveByKey"

        ''' <summary>
        '''	Retrieve a single x_NHFColLedgerMapping object by NHFColLedgerMappingId.
        ''' </summary>
        Public Shared Function RetrieveByKey(nhfcolledgermappingid As Integer) As x_NHFColLedgerMapping
            Return RetrieveByKey(nhfcolledgermappingid, String.Empty)
        End Function

        ''' <summary>
        '''	Retrieve a single x_NHFColLedgerMapping object by NHFColLedgerMappingId.
        ''' </summary>
        Public Shared Function RetrieveByKey(nhfcolledgermappingid As Integer, connectionStringName As String) As x_NHFColLedgerMapping
            Dim x_nhfcolledgermappingList As List(Of x_NHFColLedgerMapping) = Retrieve(String.Format("NHFColLedgerMappingId = {0}", nhfcolledgermappingid), connectionStringName)

            If x_nhfcolledgermappingList.Count = 0 Then
                Return Nothing
            End If

            Return x_nhfcolledgermappingList(0)
        End Function

#End Region

#Region "BuildList"

        ''' <summary>
        '''	Create a list of x_NHFColLedgerMapping objects from data in a data reader.
        ''' </summary>
        ''' <returns>A list containing x_NHFColLedgerMapping objects.</returns>
        Private Shared Function BuildList(dataReader As IDataReader) As List(Of x_NHFColLedgerMapping)
            Dim x_nhfcolledgermappingList As List(Of x_NHFColLedgerMapping) = New List(Of x_NHFColLedgerMapping)()

            Do While dataReader.Read()
                Dim mapping As New x_NHFColLedgerMapping

                If Not IsDBNull(dataReader("NHFColLedgerMappingId")) Then
                    mapping.NHFColLedgerMappingId = CInt(dataReader("NHFColLedgerMappingId"))
                End If

                If Not IsDBNull(dataReader("NHFCollectionId")) Then
                    mapping.NHFCollectionId = CInt(dataReader("NHFCollectionId"))
                End If

                If Not IsDBNull(dataReader("LedgerId")) Then
                    mapping.LedgerId = CInt(dataReader("LedgerId"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    mapping.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    mapping.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    mapping.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    mapping.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If


                x_nhfcolledgermappingList.Add(mapping)
            Loop

            Return x_nhfcolledgermappingList
        End Function

#End Region

#Region "ToList"

        ''' <summary>
        '''	Build List[x_NHFColLedgerMapping] object from DataTable.
        ''' </summary>
        ''' <returns>List[x_NHFColLedgerMapping] object.</returns>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_NHFColLedgerMapping)
            If dt.Rows.Count = 0 Then Return Nothing

            Dim x_nhfcolledgermappingList As List(Of x_NHFColLedgerMapping) = New List(Of x_NHFColLedgerMapping)()
            Dim mapping As x_NHFColLedgerMapping = New x_NHFColLedgerMapping()
            Dim properties As System.Reflection.PropertyInfo() = mapping.[GetType]().GetProperties()

            Dim i As Integer = 0
            Do While i < dt.Rows.Count
                Dim dr As DataRow = dt.Rows(i)
                mapping = New x_NHFColLedgerMapping()

                For Each info As System.Reflection.PropertyInfo In properties
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(mapping, Nothing, Nothing)
                    Else
                        info.SetValue(mapping, dr(info.Name), Nothing)
                    End If
                Next

                x_nhfcolledgermappingList.Add(mapping)
                i = i + 1
            Loop
            mapping = Nothing
            properties = Nothing
            Return x_nhfcolledgermappingList
        End Function

        ''' <summary>
        '''	Convert List[x_NHFColLedgerMapping] object to DataTable.
        ''' </summary>
        ''' <returns>DataTable object.</returns>
        Public Shared Function ToDataTable(x_nhfcolledgermappingList As List(Of x_NHFColLedgerMapping)) As DataTable
            If x_nhfcolledgermappingList.Count = 0 Then Return Nothing

            Dim properties As System.Reflection.PropertyInfo() = x_nhfcolledgermappingList(0).[GetType]().GetProperties()

            Dim dt As New DataTable()
            Dim dr As DataRow

            Dim i As Integer = 0
            Do While i < properties.Length
                Dim info As System.Reflection.PropertyInfo = properties(i)

                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
                i = i + 1
            Loop
            i = 0
            Do While i < x_nhfcolledgermappingList.Count
                Dim mapping As x_NHFColLedgerMapping = x_nhfcolledgermappingList(i)

                dr = dt.NewRow()

                For Each info As System.Reflection.PropertyInfo In properties
                    If info.GetValue(mapping, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(mapping, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)
                i = i + 1
            Loop
            dr = Nothing
            properties = Nothing
            Return dt
        End Function

#End Region

    End Class

End Namespace
