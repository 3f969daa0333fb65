Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' This class is used for the purpose of handling DataBase related methods like All SQL DML
	'''	Insert, Update, Delete and Many select operations.
	'''	Before using these methods you have to configure your application with the connection string
	''' </summary>
	Public Class d_TDSDalc 
	
		#Region "Methods to Insert rows in d_TDS table"

		''' <summary>
		''' Method to Insert row in d_TDS 
		''' </summary>
		''' <param name="d_tds">d_TDS object to insert</param>
        Public Shared Sub Insert(ByVal d_tds As d_TDS)
			Dim TDSId As Integer = 0
			
			Insert(d_tds, Nothing, String.Empty , TDSId)
        End Sub 
		
		''' <summary>
		''' Method to Insert row in d_TDS 
		''' </summary>
		''' <param name="d_tds">d_TDS object to insert</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
        Public Shared Sub Insert(ByVal d_tds As d_TDS, ByVal connectionStringName As String)
			Dim TDSId As Integer = 0
			
			Insert(d_tds, Nothing, connectionStringName , TDSId)
        End Sub 
		
		''' <summary>
		''' Method to Insert row in d_TDS 
		''' </summary>
		''' <param name="d_tds">d_TDS object to insert</param>
		''' <param name="TDSId">Returns the Id for inserted row</param>
        Public Shared Sub Insert(ByVal d_tds As d_TDS, ByRef TDSId As Integer)
			Insert(d_tds, Nothing, String.Empty , TDSId)
        End Sub 
		
		''' <summary>
		''' Method to Insert row in d_TDS 
		''' </summary>
		''' <param name="d_tds">d_TDS object to insert</param>
		''' <param name="TDSId">Returns the Id for inserted row</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
        Public Shared Sub Insert(ByVal d_tds As d_TDS, ByVal connectionStringName As String, ByRef TDSId As Integer)
			Insert(d_tds, Nothing, connectionStringName , TDSId)
        End Sub 
		
		''' <summary>
		''' Method to Insert row in d_TDS 
		''' </summary>
		''' <param name="d_tds">d_TDS object to insert</param>
		''' <param name="TDSId">Returns the Id for inserted row</param>
		''' <param name="transaction">A valid Database Transaction</param>
        Public Shared Sub Insert(ByVal d_tds As d_TDS, ByVal transaction As System.Data.Common.DbTransaction, ByRef TDSId As Integer)
			Insert(d_tds, transaction, String.Empty , TDSId)
        End Sub 
		
		''' <summary>
		''' Method to Insert row in d_TDS using a Spare Database Transaction 
		''' </summary>
		''' <param name="d_tds">d_TDS object to insert</param>
		''' <param name="transaction">A valid Database Transaction</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
        Public Shared Sub Insert(ByVal d_tds As d_TDS, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
			Dim TDSId As Integer = 0 
			
			Insert(d_tds, transaction, connectionStringName , TDSId)
        End Sub 
		
		''' <summary>
		''' Method to Insert row in d_TDS using a Spare Database Transaction 
		''' </summary>
		''' <param name="d_tds">d_TDS object to insert</param>
		''' <param name="transaction">A valid Database Transaction</param>
        Public Shared Sub Insert(ByVal d_tds As d_TDS, ByVal transaction As System.Data.Common.DbTransaction)
			Dim TDSId As Integer = 0 
			
			Insert(d_tds, transaction, String.Empty , TDSId)
        End Sub 
		
        Public Shared Sub Insert(ByVal d_tds As d_TDS, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef TDSId As Integer)
            Dim db As Database
			
            ' Create the Database object, using the default database service. The
            ' default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim paramValue As Object = Nothing
            Dim sqlBuilder As StringBuilder = New StringBuilder

            sqlBuilder.Append("insert into d_TDS(")
            sqlBuilder.Append("[AccountId], [FromDate], [ToDate], [TotalInterest], [TotalSumInterest]" & _
                          ", [TDSAmount], [PreviousTDS], [Post]")
            sqlBuilder.Append(") values( ")
            sqlBuilder.AppendFormat("{0}", db.BuildParameterName("AccountId"))		
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("FromDate"))		
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("ToDate"))		
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TotalInterest"))		
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TotalSumInterest"))		
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TDSAmount"))		
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("PreviousTDS"))		
            sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Post"))		
            sqlBuilder.Append(")")
            sqlBuilder.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlBuilder.ToString())

            If d_tds.AccountId IsNot Nothing Then
                paramValue = d_tds.AccountId
            Else
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)

			
            If d_tds.FromDate IsNot Nothing AndAlso d_tds.FromDate.Value <> DateTime.MinValue Then
                paramValue = d_tds.FromDate
            Else
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, paramValue)

			
            If d_tds.ToDate IsNot Nothing AndAlso d_tds.ToDate.Value <> DateTime.MinValue Then
                paramValue = d_tds.ToDate
            Else
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, paramValue)

			
            If d_tds.TotalInterest IsNot Nothing Then
                paramValue = d_tds.TotalInterest
            Else
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TotalInterest"), DbType.Decimal, paramValue)

			
            If d_tds.TotalSumInterest IsNot Nothing Then
                paramValue = d_tds.TotalSumInterest
            Else
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TotalSumInterest"), DbType.Decimal, paramValue)

			
            If d_tds.TDSAmount IsNot Nothing Then
                paramValue = d_tds.TDSAmount
            Else
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TDSAmount"), DbType.Decimal, paramValue)

			
            If d_tds.PreviousTDS IsNot Nothing Then
                paramValue = d_tds.PreviousTDS
            Else
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PreviousTDS"), DbType.Decimal, paramValue)

			
            If d_tds.Post IsNot Nothing Then
                paramValue = d_tds.Post
            Else
                paramValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Post"), DbType.Boolean, paramValue)


            Try
                If transaction Is Nothing Then                 
                    TDSId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    TDSId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub
		
        #End Region    ' End Region Insert Methods

        #Region "Methods to Update row in d_TDS table"

		''' <summary>
		'''	Updates a record in the d_TDS table.
		''' </summary>
        Public Shared Function Update(ByVal d_tds As d_TDS) As Integer
			Dim rowAffected As Integer = Update(d_tds, Nothing, Nothing, String.Empty)
			Return rowAffected
        End Function 
		
		''' <summary>
		'''	Updates a record in the d_TDS table.
		''' </summary>
		''' <param name="transaction">A valid Database Transaction</param>
        Public Shared Function Update(ByVal d_tds As d_TDS, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Dim rowAffected As Integer = Update(d_tds, Nothing, transaction, String.Empty)
			Return rowAffected
        End Function 

		''' <summary>
		'''	Updates a record in the d_TDS table using a spare Database Transaction.
		''' </summary>
		''' <param name="transaction">A valid Database Transaction</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
        Public Shared Function Update(ByVal d_tds As d_TDS, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim rowAffected As Integer = Update(d_tds, Nothing, transaction, connectionStringName)
			Return rowAffected
        End Function 

		''' <summary>
		'''	Updates a record in the d_TDS table. The "Criteria" parameter
		'''	allows you to specify an optional WHERE clause.
		''' </summary>
		''' <param name="criteria">Filters the records to be updated</param>
        Public Shared Function Update(ByVal d_tds As d_TDS, ByVal criteria As String) As Integer
			Dim rowAffected As Integer = Update(d_tds, criteria, Nothing, String.Empty)
			Return rowAffected
        End Function 

		''' <summary>
		'''	Updates a record in the d_TDS table. The "Criteria" parameter
		'''	allows you to specify an optional WHERE clause.
		''' </summary>
		''' <param name="criteria">Filters the records to be updated</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
        Public Shared Function Update(ByVal d_tds As d_TDS, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim rowAffected As Integer = Update(d_tds, criteria, Nothing, connectionStringName)
			Return rowAffected
        End Function 

		''' <summary>
		'''	Updates a record in the d_TDS table. The "Criteria" parameter
		'''	allows you to specify an optional WHERE clause.
		''' </summary>
		''' <param name="criteria">Filters the records to be updated</param>
		''' <param name="transaction">A valid Database Transaction</param>
        Public Shared Function Update(ByVal d_tds As d_TDS, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Dim rowAffected As Integer = Update(d_tds, criteria, transaction, String.Empty)
			Return rowAffected
        End Function 

		''' <summary>
		'''	Updates a record in the d_TDS table using a spare Database Transaction. The "Criteria" parameter
		'''	allows you to specify an optional WHERE clause.
		''' </summary>
		''' <param name="criteria">Filters the records to be updated</param>
		''' <param name="transaction">A valid Database Transaction</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
        Public Shared Function Update(ByVal d_tds As d_TDS, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
			
            ' Create the Database object, using the default database service. The
            ' default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sqlBuilder As StringBuilder = New StringBuilder
            Dim recordsAffected As Integer

            If d_tds.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If d_tds.FromDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If

            If d_tds.ToDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If

            If d_tds.TotalInterest IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("TotalInterest = {0}", db.BuildParameterName("TotalInterest"))
            End If

            If d_tds.TotalSumInterest IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("TotalSumInterest = {0}", db.BuildParameterName("TotalSumInterest"))
            End If

            If d_tds.TDSAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("TDSAmount = {0}", db.BuildParameterName("TDSAmount"))
            End If

            If d_tds.PreviousTDS IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("PreviousTDS = {0}", db.BuildParameterName("PreviousTDS"))
            End If

            If d_tds.Post IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("Post = {0}", db.BuildParameterName("Post"))
            End If

            If String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                Return 0
            End If


            If String.IsNullOrEmpty(criteria) Then
                sqlBuilder.AppendFormat("  where  TDSId = {0}", db.BuildParameterName("TDSId"))
            Else
                sqlBuilder.AppendFormat(" where {0}", criteria)
            End If

            sqlBuilder.Insert(0, "update d_TDS set ")

            dbCommand = db.GetSqlStringCommand(sqlBuilder.ToString())


            If d_tds.AccountId IsNot Nothing Then
                If d_tds.AccountId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, d_tds.AccountId)
                End If
            End If


            If d_tds.FromDate IsNot Nothing Then
                If d_tds.FromDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, d_tds.FromDate)
                End If
            End If

            If d_tds.ToDate IsNot Nothing Then
                If d_tds.ToDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, d_tds.ToDate)
                End If
            End If

            If d_tds.TotalInterest IsNot Nothing Then
                If d_tds.TotalInterest.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalInterest"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalInterest"), DbType.Decimal, d_tds.TotalInterest)
                End If
            End If

            If d_tds.TotalSumInterest IsNot Nothing Then
                If d_tds.TotalSumInterest.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalSumInterest"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalSumInterest"), DbType.Decimal, d_tds.TotalSumInterest)
                End If
            End If

            If d_tds.TDSAmount IsNot Nothing Then
                If d_tds.TDSAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TDSAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TDSAmount"), DbType.Decimal, d_tds.TDSAmount)
                End If
            End If

            If d_tds.PreviousTDS IsNot Nothing Then
                If d_tds.PreviousTDS.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PreviousTDS"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PreviousTDS"), DbType.Decimal, d_tds.PreviousTDS)
                End If
            End If

            If d_tds.Post IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Post"), DbType.Boolean, d_tds.Post)
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TDSId"), DbType.Int32, d_tds.TDSId)
            End If

            Try
                If transaction Is Nothing Then
                    recordsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
			
            Return (recordsAffected)
        End Function

        #End Region     ' End Region Update Methods

        #Region "Methods to Delete rows in d_TDS table"

		''' <summary>
		'''	Deletes a record from the d_TDS table
		''' </summary>
        Public Shared Function Delete(ByVal d_tds As d_TDS) As Integer
			Dim rowAffected As Integer = Delete(d_tds, Nothing, Nothing, String.Empty)
			Return rowAffected
        End Function 
		
		''' <summary>
		'''	Deletes a record from the d_TDS table
		''' </summary>
		''' <param name="transaction">A valid Database Transaction</param>
        Public Shared Function Delete(ByVal d_tds As d_TDS, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Dim rowAffected As Integer = Delete(d_tds, Nothing, transaction, String.Empty)
			Return rowAffected
        End Function 

		''' <summary>
		'''	Deletes a record from the d_TDS table
		''' </summary>
		''' <param name="transaction">A valid Database Transaction</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
        Public Shared Function Delete(ByVal d_tds As d_TDS, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Dim rowAffected As Integer = Delete(d_tds, Nothing, transaction, connectionStringName)
			Return rowAffected
        End Function 

		''' <summary>
		'''	Deletes a records from the d_TDS table on the basis of specified criteria
		''' </summary>
		''' <param name="criteria">Filters the records to be delete</param>		
        Public Shared Function Delete(ByVal criteria As String) As Integer
			Dim rowAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return rowAffected
        End Function 

		''' <summary>
		'''	Deletes a records from the d_TDS table on the basis of specified criteria
		''' </summary>
		''' <param name="criteria">Filters the records to be delete</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim rowAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return rowAffected
        End Function 
		

		''' <summary>
		'''	Deletes a records from the d_TDS table on the basis of specified criteria
		''' </summary>
		''' <param name="criteria">Filters the records to be delete</param>
		''' <param name="transaction">A valid Database Transaction</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Dim rowAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return rowAffected
        End Function 

		''' <summary>
		'''	Deletes a records from the d_TDS table on the basis of specified criteria
		''' </summary>
		''' <param name="criteria">Filters the records to be delete</param>
		''' <param name="transaction">A valid Database Transaction</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
        Public Shared Function Delete(ByVal d_tds As d_TDS, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
			
            ' Create the Database object, using the default database service. The
            ' default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sqlBuilder As StringBuilder = New StringBuilder
            Dim recordsAffected As Integer

            sqlBuilder.AppendFormat("delete from d_TDS")

            If String.IsNullOrEmpty(criteria) Then
                sqlBuilder.AppendFormat(" where TDSId =  {0}", db.BuildParameterName("TDSId"))			
            Else
                sqlBuilder.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlBuilder.ToString())
			
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TDSId"), DbType.Int32, d_tds.TDSId)
            End If

            Try
                If transaction Is Nothing Then
                    recordsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
			
            Return (recordsAffected)
        End Function 

        #End Region     ' End Region Delete Methods

        #Region "Methods to Retrieve rows from d_TDS table"

		''' <summary>
		'''	Retrieves a records from the d_TDS table on the basis of specified criteria
		''' </summary>
		''' <param name="criteria">Filters the records to be retrieved</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of d_TDS) 
            Dim sqlQuery As String = "select * from d_TDS"
			
            If (Not String.IsNullOrEmpty(criteria)) Then
                sqlQuery = sqlQuery & " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing Then
                    If (Not dataReader.IsClosed) Then
                        dataReader.Close()
                    End If
                End If
            End Try
		End Function 
		
		''' <summary>
		'''	Retrieves a records from the d_TDS table 
		''' </summary>
		Public Shared Function Retrieve() As List(Of d_TDS) 
			Return Retrieve(String.Empty, String.Empty)
		End Function 
		
		''' <summary>
		'''	Retrieves a records from the d_TDS table on the basis of specified criteria
		''' </summary>
		''' <param name="criteria">Filters the records to be retrieved</param>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of d_TDS) 
			Return Retrieve(criteria, String.Empty)
		End Function 
		
		
		''' <summary>
		'''	Retrieves a single record from the d_TDS table on the basis of Primary Key
		''' </summary>		
		''' <param name="tdsid">TDSId for record to be fetched from d_TDS table</param>
		''' <param name="connectionStringName">The connection string name configured with application</param>
		Public Shared Function RetrieveByKey(ByVal tdsid As Integer, ByVal connectionStringName As String) As d_TDS 
			Dim d_tdsList As List(Of d_TDS) = Retrieve(String.Format("TDSId = {0}", tdsid), connectionStringName)

            If d_tdsList.Count = 0 Then
                Return Nothing
			End If
            Return d_tdsList(0)
        End Function 
		
		''' <summary>
		'''	Retrieves a record from the d_TDS table on the basis of Primary Key
		''' </summary>		
		''' <param name="tdsid">TDSId for record to be fetched from d_TDS table</param>
		Public Shared Function RetrieveByKey(ByVal tdsid As Integer) As d_TDS 	
			Return RetrieveByKey(tdsid, String.Empty)
        End Function 
		
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of d_TDS)
            Dim d_tdsList As List(Of d_TDS) = New List(Of d_TDS)
            Do While dataReader.Read()
                Dim d_tds As d_TDS = New d_TDS
                If (Not IsDBNull(dataReader("TDSId"))) Then
                    d_tds.TDSId = CInt(dataReader("TDSId"))
                End If

                If (Not IsDBNull(dataReader("AccountId"))) Then
                    d_tds.AccountId = CInt(dataReader("AccountId"))
                End If

                If (Not IsDBNull(dataReader("FromDate"))) Then
                    d_tds.FromDate = CDate(dataReader("FromDate"))
                End If

                If (Not IsDBNull(dataReader("ToDate"))) Then
                    d_tds.ToDate = CDate(dataReader("ToDate"))
                End If

                If (Not IsDBNull(dataReader("TotalInterest"))) Then
                    d_tds.TotalInterest = CDec(dataReader("TotalInterest"))
                End If

                If (Not IsDBNull(dataReader("TotalSumInterest"))) Then
                    d_tds.TotalSumInterest = CDec(dataReader("TotalSumInterest"))
                End If

                If (Not IsDBNull(dataReader("TDSAmount"))) Then
                    d_tds.TDSAmount = CDec(dataReader("TDSAmount"))
                End If

                If (Not IsDBNull(dataReader("PreviousTDS"))) Then
                    d_tds.PreviousTDS = CDec(dataReader("PreviousTDS"))
                End If

                If (Not IsDBNull(dataReader("Post"))) Then
                    d_tds.Post = CBool(dataReader("Post"))
                End If

                d_tdsList.Add(d_tds)
            Loop

            Return d_tdsList
        End Function

        #End Region

        #Region "Generated Custom Methods"

        ''' <summary>
        ''' This method converts DataTable to list of d_TDS objects
        ''' </summary>
        ''' <param name="dt">DataTable to be converted to List of d_TDS</param>
        ''' <returns>List of d_TDS objects</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of d_TDS)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim listOfd_TDS As List(Of d_TDS) = New List(Of d_TDS)
            Dim d_tds As d_TDS = New d_TDS
            Dim propertyInfo() As PropertyInfo = d_tds.GetType().GetProperties()

            Dim dr As DataRow
            For rowCount As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowCount)
                d_tds = New d_TDS

                For Each pi As PropertyInfo In propertyInfo
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(d_tds, Nothing, Nothing)
                    Else
                        pi.SetValue(d_tds, dr(pi.Name), Nothing)
                    End If
                Next

                listOfd_TDS.Add(d_tds)
            Next

            d_tds = Nothing
            propertyInfo = Nothing

            Return listOfd_TDS
        End Function 
		
		''' <summary>
        ''' This method converts List(Of d_TDS) to DataTable 
        ''' </summary>
        ''' <param name="d_tdsList">List of d_TDS objects</param>
        ''' <returns>DataTable</returns>
        Public Shared Function ToDataTable(ByVal d_tdsList As List(Of d_TDS)) As DataTable
            If d_tdsList.Count = 0 Then
                Return Nothing
            End If

            Dim propertyInfo() As PropertyInfo = d_tdsList(0).GetType().GetProperties()

            Dim dt As DataTable = New DataTable()

            Dim count As Integer = 0
            While count < propertyInfo.Length
                Dim pi As PropertyInfo = propertyInfo(count)

                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn( _
                    pi.Name, _
                    Type.GetType( _
                    pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")) _
                    .Replace("[", "") _
                    .Replace("]", ""), _
                    False, _
                    True _
                    )))
                Else
                    dt.Columns.Add(New DataColumn( _
                    pi.Name, _
                    pi.PropertyType))
                End If

                count += 1
            End While

            Dim dr As DataRow
            For rowCount As Integer = 0 To d_tdsList.Count - 1
                Dim d_tds As d_TDS = d_tdsList(rowCount)

                dr = dt.NewRow()

                For Each pi As PropertyInfo In propertyInfo
                    If pi.GetValue(d_tds, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(d_tds, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next

            dr = Nothing
            propertyInfo = Nothing

            Return dt
        End Function 
		
        #End Region ' End Region Generated Custom Methods

    End Class 
End Namespace
