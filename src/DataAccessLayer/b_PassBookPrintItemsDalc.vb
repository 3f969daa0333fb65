Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' This class is created to perform operations on table : b_PassBookPrintItems
	''' </summary>
	Public Class b_PassBookPrintItemsDalc
	
        ' <summary>
        ' Method to insert a record into the b_PassBookPrintItems
        ' </summary>
        ' <returns></returns>
        Public Shared Sub Insert(ByVal b_passbookprintitems As b_PassBookPrintItems)
            Dim PassBookPrintItemId As Integer = 0
            Insert(b_passbookprintitems, Nothing, String.Empty, PassBookPrintItemId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the b_PassBookPrintItems
        ''' </summary>
        ''' <returns></returns>
        Public Shared Sub Insert(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal connectionStringName As String)
            Dim PassBookPrintItemId As Integer = 0
            Insert(b_passbookprintitems, Nothing, connectionStringName, PassBookPrintItemId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the b_PassBookPrintItems
        ''' </summary>
        ''' <returns></returns>
        Public Shared Sub Insert(ByVal b_passbookprintitems As b_PassBookPrintItems, ByRef PassBookPrintItemId As Integer)
            Insert(b_passbookprintitems, Nothing, String.Empty, PassBookPrintItemId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the b_PassBookPrintItems
        ''' </summary>
        ''' <returns></returns>
        Public Shared Sub Insert(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal connectionStringName As String, ByRef PassBookPrintItemId As Integer)
            Insert(b_passbookprintitems, Nothing, connectionStringName, PassBookPrintItemId)
        End Sub

        ' <summary>
        ' Method to insert a record into the b_PassBookPrintItems with transaction
        ' </summary>
        ' <returns></returns>
        Public Shared Sub Insert(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal transaction As DbTransaction, ByRef PassBookPrintItemId As Integer)
            Insert(b_passbookprintitems, transaction, String.Empty, PassBookPrintItemId)
        End Sub

        ' <summary>
        ' Method to insert a record into the b_PassBookPrintItems with transaction and connectionstring name
        ' </summary>
        ' <returns></returns>
        Public Shared Sub Insert(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim PassBookPrintItemId As Integer = 0
            Insert(b_passbookprintitems, transaction, connectionStringName, PassBookPrintItemId)
        End Sub

        ' <summary>
        ' Method to insert a record into the b_PassBookPrintItems with transaction
        ' </summary>
        ' <returns></returns>
        Public Shared Sub Insert(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal transaction As DbTransaction)
            Dim PassBookPrintItemId As Integer = 0
            Insert(b_passbookprintitems, transaction, String.Empty, PassBookPrintItemId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the b_PassBookPrintItems
        ''' </summary>
        ''' <returns></returns>
        Public Shared Sub Insert(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PassBookPrintItemId As Integer)
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As DbCommand
            Dim objectValue As Object
            Dim strSQL As New StringBuilder
            strSQL.Append("insert into b_PassBookPrintItems(")
            strSQL.Append("[ItemName], [IsForFirstPage], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            strSQL.Append(") values( ")
            strSQL.AppendFormat("{0}", db.BuildParameterName("ItemName"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("IsForFirstPage"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            strSQL.Append(")")
            strSQL.Append(" select scope_identity()")
            sqlCommand = db.GetSqlStringCommand(strSQL.ToString())

            If Not b_passbookprintitems.ItemName Is Nothing Then
                objectValue = b_passbookprintitems.ItemName
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ItemName"), DbType.String, objectValue)

            If Not b_passbookprintitems.IsForFirstPage Is Nothing Then
                objectValue = b_passbookprintitems.IsForFirstPage
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("IsForFirstPage"), DbType.Boolean, objectValue)

            If Not b_passbookprintitems.CreatedBy Is Nothing Then
                objectValue = b_passbookprintitems.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

            If Not b_passbookprintitems.CreatedOn Is Nothing AndAlso b_passbookprintitems.CreatedOn.Value <> DateTime.MinValue Then
                objectValue = b_passbookprintitems.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

            If Not b_passbookprintitems.LastModifiedBy Is Nothing Then
                objectValue = b_passbookprintitems.LastModifiedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

            If Not b_passbookprintitems.LastModifiedOn Is Nothing AndAlso b_passbookprintitems.LastModifiedOn.Value <> DateTime.MinValue Then
                objectValue = b_passbookprintitems.LastModifiedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

            Try
                ' get the recently generated identity 
                If transaction Is Nothing Then
                    PassBookPrintItemId = CInt(db.ExecuteScalar(sqlCommand))
                Else
                    PassBookPrintItemId = CInt(db.ExecuteScalar(sqlCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If sqlCommand.Connection IsNot Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' This method updates a record of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Modified instance of b_PassBookPrintItems that needs to be updated in the database</param>		
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Update(ByVal b_passbookprintitems As b_PassBookPrintItems) As Integer
            Return Update(b_passbookprintitems, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Modified instance of b_PassBookPrintItems that needs to be updated in the database</param>
        ''' <param name="transaction">Instance of an existing sql transaction</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Update(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal transaction As DbTransaction) As Integer
            Return Update(b_passbookprintitems, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Modified instance of b_PassBookPrintItems that needs to be updated in the database</param>
        ''' <param name="transaction">Instance of an existing sql transaction</param>
        ''' <param name="connectionstringname">name of connection string to use</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Update(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_passbookprintitems, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates records of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Modified instance of b_PassBookPrintItems that needs to be updated in the database</param>
        ''' <param name="criteria">Criteria to select multiple records</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Update(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal criteria As String) As Integer
            Return Update(b_passbookprintitems, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates records of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Modified instance of b_PassBookPrintItems that needs to be updated in the database</param>
        ''' <param name="criteria">Criteria to select multiple records</param>
        ''' <param name="connectionstringname">name of connection string to use</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Update(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_passbookprintitems, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates records of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Modified instance of b_PassBookPrintItems that needs to be updated in the database</param>
        ''' <param name="criteria">Criteria to select multiple records</param>
        ''' <param name="transaction">Instance of an existing sql transaction</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Update(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_passbookprintitems, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates records of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Modified instance of b_PassBookPrintItems that needs to be updated in the database</param>
        ''' <param name="criteria">Criteria to select multiple records</param>
        ''' <param name="transaction">Instance of an existing sql transaction</param>
        ''' <param name="connectionstringname">name of connection string to use</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Update(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As DbCommand
            Dim strSQL As New StringBuilder
            If (Not b_passbookprintitems.ItemName Is Nothing) Then
                If (Not String.IsNullOrEmpty(strSQL.ToString())) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("ItemName = {0}", db.BuildParameterName("ItemName"))
            End If
            If (Not b_passbookprintitems.IsForFirstPage Is Nothing) Then
                If (Not String.IsNullOrEmpty(strSQL.ToString())) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("IsForFirstPage = {0}", db.BuildParameterName("IsForFirstPage"))
            End If
            If (Not b_passbookprintitems.CreatedBy Is Nothing) Then
                If (Not String.IsNullOrEmpty(strSQL.ToString())) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If (Not b_passbookprintitems.CreatedOn Is Nothing) Then
                If (Not String.IsNullOrEmpty(strSQL.ToString())) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (Not b_passbookprintitems.LastModifiedBy Is Nothing) Then
                If (Not String.IsNullOrEmpty(strSQL.ToString())) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (Not b_passbookprintitems.LastModifiedOn Is Nothing) Then
                If (Not String.IsNullOrEmpty(strSQL.ToString())) Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If strSQL.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                strSQL.AppendFormat("  where  PassBookPrintItemId = {0}", db.BuildParameterName("PassBookPrintItemId"))
            Else
                strSQL.AppendFormat(" where {0}", criteria)
            End If
            strSQL.Insert(0, "update b_PassBookPrintItems set ")

            sqlCommand = db.GetSqlStringCommand(strSQL.ToString())

            If (Not b_passbookprintitems.ItemName Is Nothing) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ItemName"), DbType.String, b_passbookprintitems.ItemName)
            End If

            If (Not b_passbookprintitems.IsForFirstPage Is Nothing) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("IsForFirstPage"), DbType.Boolean, b_passbookprintitems.IsForFirstPage)
            End If

            If (Not b_passbookprintitems.CreatedBy Is Nothing) Then
                If b_passbookprintitems.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_passbookprintitems.CreatedBy)
                End If
            End If

            If (Not b_passbookprintitems.CreatedOn Is Nothing) Then
                If b_passbookprintitems.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_passbookprintitems.CreatedOn)
                End If
            End If

            If (Not b_passbookprintitems.LastModifiedBy Is Nothing) Then
                If b_passbookprintitems.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_passbookprintitems.LastModifiedBy)
                End If
            End If

            If (Not b_passbookprintitems.LastModifiedOn Is Nothing) Then
                If b_passbookprintitems.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_passbookprintitems.LastModifiedOn)
                End If
            End If


            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("PassBookPrintItemId"), DbType.Int32, b_passbookprintitems.PassBookPrintItemId)
            End If

            Try
                Dim Result As Integer
                If transaction Is Nothing Then
                    Result = db.ExecuteNonQuery(sqlCommand)
                Else
                    Result = db.ExecuteNonQuery(sqlCommand, transaction)
                End If

                Return Result
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If sqlCommand.Connection IsNot Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method deletes a record of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Instance of b_PassBookPrintItems that needs to be deleted from the database</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Delete(ByVal b_passbookprintitems As b_PassBookPrintItems) As Integer
            Return Delete(b_passbookprintitems, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Instance of b_PassBookPrintItems that needs to be deleted from the database</param>
        ''' <param name="transaction">Instance of an existing sql transaction</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Delete(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_passbookprintitems, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Instance of b_PassBookPrintItems that needs to be deleted from the database</param>
        ''' <param name="transaction">An existing sql transaction</param>
        ''' <param name="connectionstringname">name of connection string to use</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Delete(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_passbookprintitems, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' This method deletes one or more records on database
        ''' </summary>
        ''' <param name="criteria">criteria to select multiple records</param>		
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes one or more records on database
        ''' </summary>
        ''' <param name="criteria">criteria to select multiple records</param>		
        ''' <param name="connectionstringname">name of connection string to use</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes one or more records on database
        ''' </summary>
        ''' <param name="criteria">criteria to select multiple records</param>	
        ''' <param name="transaction">transaction on which records are deleted from table</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' This method deletes one or more records of b_PassBookPrintItems
        ''' </summary>
        ''' <param name="b_passbookprintitems">Instance of b_PassBookPrintItems that needs to be deleted from the database</param>
        ''' <param name="criteria">criteria to select multiple records</param>	
        ''' <param name="transaction">transaction on which records are deleted from table</param>
        ''' <param name="connectionstringname">name of connection string to use</param>
        ''' <returns>An integer indicating success or failure</returns>
        Public Shared Function Delete(ByVal b_passbookprintitems As b_PassBookPrintItems, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim strSQL As New StringBuilder
            strSQL.AppendFormat("delete from b_PassBookPrintItems")


            If String.IsNullOrEmpty(criteria) Then
                strSQL.AppendFormat(" where PassBookPrintItemId =  {0}", db.BuildParameterName("PassBookPrintItemId"))
            Else
                strSQL.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand = db.GetSqlStringCommand(strSQL.ToString())

            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("PassBookPrintItemId"), DbType.Int32, b_passbookprintitems.PassBookPrintItemId)
            End If

            Try
                Dim Result As Integer
                If (transaction Is Nothing) Then
                    Result = db.ExecuteNonQuery(sqlCommand)
                Else
                    Result = db.ExecuteNonQuery(sqlCommand, transaction)
                End If
                Return Result
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method gets records as instances of b_PassBookPrintItems from the database
        ''' </summary>
        ''' <param name="criteria">criteria to select multiple records</param>		
        ''' <param name="connectionstringname">name of connection string to use</param>
        ''' <returns>instance of b_PassBookPrintItems Objects </returns>		
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_PassBookPrintItems)
            Dim db As Database
            Dim strsql As String = "select * from b_PassBookPrintItems"
            If (Not String.IsNullOrEmpty(criteria)) Then
                strsql = strsql & " where " & criteria
            End If
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing
            Try
                reader = db.ExecuteReader(CommandType.Text, strsql)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If (Not reader Is Nothing) Then
                    If reader.IsClosed = False Then
                        reader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method gets records as instances of b_PassBookPrintItems from the database
        ''' </summary>
        ''' <returns>populated instance of b_PassBookPrintItems Objects</returns>		
        Public Shared Function Retrieve() As List(Of b_PassBookPrintItems)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' This method gets records as instances of b_PassBookPrintItems from the database
        ''' </summary>
        ''' <param name="criteria">criteria to select multiple records</param>	
        ''' <returns>populated instance of b_PassBookPrintItems Objects</returns>		
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_PassBookPrintItems)

            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' This method gets an instance of b_PassBookPrintItems using primary key
        ''' </summary>
        ''' <param name="passbookprintitemid">primary key</param>		
        ''' <param name="connectionstringname">name of connection string to use</param>
        ''' <returns>instance of b_PassBookPrintItems object</returns>
        Public Shared Function RetrieveByKey(ByVal passbookprintitemid As Integer, ByVal connectionStringName As String) As b_PassBookPrintItems

            Dim list As List(Of b_PassBookPrintItems) = Retrieve(String.Format("PassBookPrintItemId = {0}", passbookprintitemid), connectionStringName)

            If (list.Count = 0) Then
                Return Nothing
            Else
                Return list.Item(0)
            End If
        End Function

        ''' <summary>
        ''' This method gets an instance of b_PassBookPrintItems using primary key
        ''' </summary>
        ''' <param name="passbookprintitemid">primary key</param>		
        ''' <returns>instance of b_PassBookPrintItems object</returns>
        Public Shared Function RetrieveByKey(ByVal passbookprintitemid As Integer) As b_PassBookPrintItems

            Return RetrieveByKey(passbookprintitemid, String.Empty)
        End Function

        ' <summary>
        ' Private method which build list of b_PassBookPrintItems from data reader
        ' </summary>
        ' <param name="dataReader"></param>
        ' <returns></returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_PassBookPrintItems)
            Dim Listb_PassBookPrintItems As New List(Of b_PassBookPrintItems)
            Dim b_passbookprintitems As b_PassBookPrintItems
            Do While dataReader.Read()
                b_passbookprintitems = New b_PassBookPrintItems()


                If Not IsDBNull(dataReader("PassBookPrintItemId")) Then
                    b_passbookprintitems.PassBookPrintItemId = CType(dataReader("PassBookPrintItemId"), Integer)
                End If

                If Not IsDBNull(dataReader("ItemName")) Then
                    b_passbookprintitems.ItemName = CType(dataReader("ItemName"), String)
                End If

                If Not IsDBNull(dataReader("IsForFirstPage")) Then
                    b_passbookprintitems.IsForFirstPage = CType(dataReader("IsForFirstPage"), Boolean)
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_passbookprintitems.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    b_passbookprintitems.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    b_passbookprintitems.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    b_passbookprintitems.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                Listb_PassBookPrintItems.Add(b_passbookprintitems)
            Loop

            Return Listb_PassBookPrintItems
        End Function

        ''' <summary>
        ''' This function converts table to list of object
        ''' </summary>
        ''' <param name="dt">pass object of datatable </param>		
        ''' <returns>List of objects </returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_PassBookPrintItems)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim Listb_PassBookPrintItems As New List(Of b_PassBookPrintItems)
                Dim b_passbookprintitems As New b_PassBookPrintItems()
                Dim dr As DataRow
                Dim prop As PropertyInfo() = b_passbookprintitems.GetType().GetProperties()
                For cnt As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(cnt)
                    b_passbookprintitems = New b_PassBookPrintItems()
                    For Each pr As PropertyInfo In prop
                        If dr(pr.Name) Is DBNull.Value Then
                            pr.SetValue(b_passbookprintitems, Nothing, Nothing)
                        Else
                            pr.SetValue(b_passbookprintitems, dr(pr.Name), Nothing)
                        End If
                    Next
                    Listb_PassBookPrintItems.Add(b_passbookprintitems)
                Next
                b_passbookprintitems = Nothing
                prop = Nothing
                Return Listb_PassBookPrintItems
            End If
        End Function

        ''' <summary>
        ''' This function converts List of b_PassBookPrintItems To DataTable
        ''' </summary>
        ''' <param name="b_passbookprintitemsList">pass Listb_PassBookPrintItems of b_PassBookPrintItems </param>		
        ''' <returns>DataTable</returns>		
        Public Shared Function ToDataTable(ByVal b_passbookprintitemsList As List(Of b_PassBookPrintItems)) As DataTable
            If b_passbookprintitemsList.Count = 0 Then
                Return Nothing
            Else
                Dim prop As PropertyInfo() = b_passbookprintitemsList.Item(0).GetType().GetProperties()
                Dim dt As New DataTable()
                For Each pr As PropertyInfo In prop
                    If pr.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(pr.Name, Type.[GetType](pr.PropertyType.ToString().Substring(pr.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(pr.Name, pr.PropertyType))
                    End If

                Next
                Dim dr As DataRow
                Dim b_passbookprintitems As b_PassBookPrintItems
                For Each b_passbookprintitems In b_passbookprintitemsList
                    dr = dt.NewRow()
                    For Each pr As PropertyInfo In prop
                        If pr.GetValue(b_passbookprintitems, Nothing) Is Nothing Then
                            dr(pr.Name) = DBNull.Value
                        Else
                            dr(pr.Name) = pr.GetValue(b_passbookprintitems, Nothing)
                        End If

                    Next
                    dt.Rows.Add(dr)
                Next
                dr = Nothing
                prop = Nothing
                Return dt
            End If
        End Function


	End Class
End Namespace
