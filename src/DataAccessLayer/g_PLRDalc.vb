Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer    
    ''' <summary>
    ''' This class is used to perform CRUD Operation on the table "g_PLR".
    ''' </summary>
    Public Class g_PLRDalc           
    
        ''' <summary> 
        ''' Insert a record in the "g_PLR" table.  
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        Public Shared Sub Insert(ByVal g_plr As g_PLR)
            ' Passes no transaction and an empty connection name, so the full overload opens its
            ' own connection on the configured default. The literal 0 is passed ByRef as a
            ' temporary, so the generated key is discarded.
            Insert(g_plr, Nothing, String.Empty, 0)
        End Sub 

        ''' <summary> 
        ''' Insert a record in the "g_PLR" table.  
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="connectionStringName"></param> 
        Public Shared Sub Insert(ByVal g_plr As g_PLR, connectionStringName as string)
            ' Uses the named connection instead of the default. The new key is discarded because a
            ' temporary 0 fills the ByRef slot.
            Insert(g_plr, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary> 
        ''' Insert a record in the "g_PLR" table.  
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="PLRId"></param> 
        Public Shared Sub Insert(ByVal g_plr As g_PLR,ByRef PLRId as Int32)
            ' Forwards the caller's variable by reference. After the call it holds the identity
            ' value the database generated for the new row.
            Insert(g_plr, Nothing, String.Empty, PLRId)
        End Sub 

        ''' <summary> 
        ''' Insert a record in the "g_PLR" table.  
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="connectionStringName"></param> 
        ''' <param name="PLRId"></param> 
        Public Shared Sub Insert(ByVal g_plr As g_PLR, connectionStringName as string,ByRef PLRId as Int32)
            ' Combines a named connection with the ByRef key, so the caller gets the new PLRId
            ' back from that database.
            Insert(g_plr, Nothing, connectionStringName, PLRId)
        End Sub

        ''' <summary> 
        ''' Insert a record in the "g_PLR" table with transaction. 
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="transaction"></param> 
        ''' <param name="PLRId"></param> 
        Public Shared Sub Insert(ByVal g_plr As g_PLR, ByVal transaction As DbTransaction,ByRef PLRId as Int32)
            ' Runs inside the caller's transaction on the default connection. PLRId receives the
            ' generated key, which is visible only within that transaction until it commits.
            Insert(g_plr, transaction, String.Empty, PLRId)
        End Sub

        ''' <summary> 
        ''' Insert a record in the "g_PLR" table with transaction. 
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="transaction"></param> 
        ''' <param name="connectionStringName"></param> 
        Public Shared Sub Insert(ByVal g_plr As g_PLR, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' Runs inside the caller's transaction on the named connection. The generated key is
            ' discarded through the temporary 0.
            Insert(g_plr, transaction, connectionStringName, 0)
        End Sub

        ''' <summary> 
        ''' Insert a record in the "g_PLR" table with transaction. 
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="transaction"></param> 
        Public Shared Sub Insert(ByVal g_plr As g_PLR, ByVal transaction As DbTransaction)
            ' Runs inside the caller's transaction on the default connection and discards the
            ' generated key.
            Insert(g_plr, transaction, String.Empty, 0)
        End Sub

        ''' <summary> 
        ''' Insert a record in the "g_PLR" table with transaction. 
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="transaction"></param> 
        ''' <param name="connectionStringName"></param> 
        ''' <param name="PLRId"></param> 
        Public Shared Sub Insert(ByVal g_plr As g_PLR, ByVal transaction As DbTransaction, ByVal connectionStringName As String,ByRef PLRId as Int32)
            ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName. Every
            ' overload that passes String.Empty therefore targets the configured default database.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim strSQL As New StringBuilder()

            ' PLRId is not in the column list. The table generates it, and the trailing select
            ' returns it.
            strSQL.Append("insert into g_PLR(")
            strSQL.Append("[FromDate], [ToDate], [InterestRate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            strSQL.Append(") values( ")

            
            ' Placeholders come from the provider (for example @FromDate on SQL Server). They must
            ' use the same names as the AddInParameter calls below and follow the column order of
            ' the list above.
            strSQL.AppendFormat("{0}", db.BuildParameterName("FromDate"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            strSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            strSQL.Append(")")
            ' scope_identity returns the identity created by this insert in the current scope.
            ' ExecuteScalar therefore reads this row's key rather than one produced elsewhere.
            strSQL.Append(" select scope_identity()")
            
            Dim cmd As DbCommand 
            cmd = db.GetSqlStringCommand(strSQL.ToString())
            
            Dim objFromDate As Object 
            ' Both Nothing and DateTime.MinValue are stored as NULL, so MinValue acts as a "no
            ' date" marker. For example, FromDate = DateTime.MinValue inserts NULL. The same rule
            ' is used for ToDate, CreatedOn and LastModifiedOn.
            If g_plr.FromDate.HasValue AndAlso g_plr.FromDate.Value <> DateTime.MinValue Then
                objFromDate = g_plr.FromDate
            Else
                objFromDate = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, objFromDate)

            Dim objToDate As Object 
            If g_plr.ToDate.HasValue AndAlso g_plr.ToDate.Value <> DateTime.MinValue Then
                objToDate = g_plr.ToDate
            Else
                objToDate = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, objToDate)

            Dim objInterestRate As Object 
            ' The numeric columns are checked only for HasValue. Any present value, including
            ' Decimal.MinValue or Int32.MinValue, is written as given.
            If g_plr.InterestRate.HasValue Then
                objInterestRate = g_plr.InterestRate
            Else
                objInterestRate = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, objInterestRate)

            Dim objCreatedBy As Object 
            If g_plr.CreatedBy.HasValue Then
                objCreatedBy = g_plr.CreatedBy
            Else
                objCreatedBy = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objCreatedBy)

            Dim objCreatedOn As Object 
            If g_plr.CreatedOn.HasValue AndAlso g_plr.CreatedOn.Value <> DateTime.MinValue Then
                objCreatedOn = g_plr.CreatedOn
            Else
                objCreatedOn = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objCreatedOn)

            Dim objLastModifiedBy As Object 
            If g_plr.LastModifiedBy.HasValue Then
                objLastModifiedBy = g_plr.LastModifiedBy
            Else
                objLastModifiedBy = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objLastModifiedBy)

            Dim objLastModifiedOn As Object 
            If g_plr.LastModifiedOn.HasValue AndAlso g_plr.LastModifiedOn.Value <> DateTime.MinValue Then
                objLastModifiedOn = g_plr.LastModifiedOn
            Else
                objLastModifiedOn = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objLastModifiedOn)

            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the first column of the first result, which is the
                    ' scope_identity value as a decimal. CInt turns it into the key, e.g. 42D
                    ' becomes 42.
                    PLRId = CInt(db.ExecuteScalar(cmd))
                Else
                    PLRId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Without a transaction, the connection was opened for this call alone and is
                ' closed here. With a transaction, the connection belongs to the caller and must
                ' stay open so they can run further commands, commit or roll back.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary> 
        ''' Updates a record in the "g_PLR" table. 
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        Public Shared Function Update(ByVal g_plr As g_PLR) As Integer
            ' With no criteria, the full overload matches the row whose PLRId equals g_plr.PLRId,
            ' on the default connection.
            Return g_PLRDalc.Update(g_plr, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary> 
        ''' Updates a record in the "g_PLR" table with transaction. 
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="transaction"></param> 
        Public Shared Function Update(ByVal g_plr As g_PLR, ByVal transaction As DbTransaction) As Integer
            ' Key-based update inside the caller's transaction. The connection stays open
            ' afterwards.
            Return g_PLRDalc.Update(g_plr, Nothing, transaction, String.Empty)
        End Function
    
        ''' <summary> 
        ''' Updates a record in the "g_PLR" table with transaction. 
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="transaction"></param> 
        ''' <param name="connectionStringName"></param> 
        Public Shared Function Update(ByVal g_plr As g_PLR, ByVal transaction As DbTransaction,connectionStringName as string) As Integer
            ' Key-based update inside the caller's transaction, against the named connection.
            Return g_PLRDalc.Update(g_plr, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary> 
        ''' Updates a record in the "g_PLR" table.According to a specified criteria. 
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="criteria"></param> 
        Public Shared Function Update(ByVal g_plr As g_PLR,byVal criteria As String) As Integer
            ' The criteria text is placed verbatim after "where" and replaces the key match. It
            ' can therefore change many rows, and g_plr.PLRId is ignored.
            Return g_PLRDalc.Update(g_plr, criteria, Nothing, String.Empty)
        End Function

        ''' <summary> 
        ''' Updates a record in the "g_PLR" table.According to a specified criteria. 
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="criteria"></param> 
        ''' <param name="connectionStringName"></param> 
        Public Shared Function Update(ByVal g_plr As g_PLR, ByVal criteria As String,connectionStringName as string) As Integer
            ' Criteria-based update on the named connection, without a transaction.
            Return g_PLRDalc.Update(g_plr, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary> 
        ''' Updates a record in the "g_PLR" table.According to a specified criteria with trasaction. 
        ''' </summary> 
        ''' <param name="g_plr"></param>         
        ''' <param name="transaction"></param> 
        ''' <param name="criteria"></param> 
        Public Shared Function Update(ByVal g_plr As g_PLR, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction on the default connection.
            Return g_PLRDalc.Update(g_plr, criteria, transaction, String.Empty)

        End Function
        ''' <summary> 
        ''' Updates a record in the "g_PLR" table.According to a specified criteria with trasaction. 
        ''' </summary> 
        ''' <param name="g_plr"></param>          
        ''' <param name="transaction"></param>         
        ''' <param name="criteria"></param> 
        ''' <param name="connectionStringName"></param> 
        Public Shared Function Update(ByVal g_plr As g_PLR, ByVal criteria As String, ByVal transaction As DbTransaction,connectionStringName as string) As Integer
            ' Same connection resolution as Insert: an empty name means
            ' ConfigManager.ConnectionStringName.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The SET list is built first and the statement prefix is inserted afterwards. This
            ' lets the emptiness checks below see only the assignments.
            Dim strSQL As New StringBuilder()
            ' Only properties that have a value join the SET clause. A Nothing property leaves its
            ' column untouched, whereas Insert stores Nothing as NULL.
            If g_plr.FromDate.HasValue Then
                ' A comma is added only when an earlier assignment exists, so the list never
                ' starts with a separator.
                If strSQL.ToString() <> string.Empty Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If

            If g_plr.ToDate.HasValue Then
                If strSQL.ToString() <> string.Empty Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If

            If g_plr.InterestRate.HasValue Then
                If strSQL.ToString() <> string.Empty Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If

            If g_plr.CreatedBy.HasValue Then
                If strSQL.ToString() <> string.Empty Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If g_plr.CreatedOn.HasValue Then
                If strSQL.ToString() <> string.Empty Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If g_plr.LastModifiedBy.HasValue Then
                If strSQL.ToString() <> string.Empty Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If g_plr.LastModifiedOn.HasValue Then
                If strSQL.ToString() <> string.Empty Then
                    strSQL.Append(", ")
                End If
                strSQL.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' If no property has a value, the method returns 0 rows affected. It does so without
            ' building a command or contacting the database.
            If strSQL.Length = 0 Then
                Return 0
            End If

            ' An empty criteria selects the row by key. Otherwise the caller's condition is
            ' appended as raw SQL text.
            If string.IsNullOrEmpty(criteria) Then
                strSQL.AppendFormat("  where  PLRId = {0}",  db.BuildParameterName("PLRId"))
            Else
                strSQL.AppendFormat(" where {0}", criteria)
            End If
            ' Example: FromDate Nothing, ToDate DateTime.MinValue, InterestRate 5.25, PLRId 7.
            ' This yields "update g_PLR set ToDate = @ToDate, InterestRate = @InterestRate  where
            ' PLRId = @PLRId". ToDate is bound to DBNull, InterestRate to 5.25 and PLRId to 7.
            strSQL.Insert(0, "update g_PLR set ")


            Dim cmd As DbCommand
            cmd = db.GetSqlStringCommand(strSQL.ToString())

            ' Parameters are bound under exactly the same HasValue tests as the SET clause above.
            ' Each placeholder therefore gets one value and no unused parameter is added.
            If g_plr.FromDate.HasValue Then
                ' A present DateTime.MinValue clears the column to NULL. Any other date is written
                ' as given.
                If g_plr.FromDate.Value= DateTime.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, g_plr.FromDate)
                    End If
            End If


            If g_plr.ToDate.HasValue Then
                If g_plr.ToDate.Value= DateTime.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, g_plr.ToDate)
                    End If
            End If


            If g_plr.InterestRate.HasValue Then
                ' For numeric columns the type's MinValue is the marker for NULL. For example,
                ' InterestRate = Decimal.MinValue sets the column to NULL, while Nothing leaves it
                ' unchanged.
                If g_plr.InterestRate.Value = Decimal.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, g_plr.InterestRate)
                    End If
            End If


            If g_plr.CreatedBy.HasValue Then
                ' Int32.MinValue in CreatedBy clears the column. Any other integer, including 0,
                ' is stored.
                If g_plr.CreatedBy.Value= Int32.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_plr.CreatedBy)
                    End If
            End If


            If g_plr.CreatedOn.HasValue Then
                If g_plr.CreatedOn.Value= DateTime.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_plr.CreatedOn)
                    End If
            End If


            If g_plr.LastModifiedBy.HasValue Then
                ' Int32.MinValue in LastModifiedBy clears the column, in the same way as
                ' CreatedBy.
                If g_plr.LastModifiedBy.Value= Int32.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_plr.LastModifiedBy)
                    End If
            End If


            If g_plr.LastModifiedOn.HasValue Then
                If g_plr.LastModifiedOn.Value= DateTime.MinValue Then
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                    Else
                        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_plr.LastModifiedOn)
                    End If
            End If

            ' The key parameter is bound only when the key-based WHERE clause was built. A
            ' criteria string carries its own values inline.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("PLRId"), DbType.Int32, g_plr.PLRId)
            End If

            Try
                ' Returns the row count reported by ExecuteNonQuery. It is 0 when nothing matches
                ' the key or criteria.
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owns it. A caller's transaction
                ' keeps its connection open.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function 'Update

        ''' <summary> 
        ''' Deletes a record from the "g_PLR" table by a composite primary key.
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal g_plr As g_PLR) As Integer
            ' Deletes by g_plr.PLRId on the default connection. The entity must be non-Nothing,
            ' because its key is read.
            Return g_PLRDalc.Delete(g_plr, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary> 
        ''' Deletes a record from the "g_PLR" table by a composite primary key.
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="transaction"></param> 
        Public Shared Function Delete(ByVal g_plr As g_PLR, ByVal transaction As DbTransaction) As Integer
            ' Key-based delete inside the caller's transaction.
            Return g_PLRDalc.Delete(g_plr, Nothing, transaction, String.Empty)
        End Function

        ''' <summary> 
        ''' Deletes a record from the "g_PLR" table by a composite primary key.
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="transaction"></param> 
        ''' <param name="connectionStringName"></param> 
        Public Shared Function Delete(ByVal g_plr As g_PLR, ByVal transaction As DbTransaction, connectionStringName as string) As Integer
            ' Key-based delete inside the caller's transaction, on the named connection.
            Return g_PLRDalc.Delete(g_plr, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary> 
        ''' Deletes a record from the "g_PLR" table by a composite primary key.
        ''' </summary> 
        ''' <param name="criteria"></param> 
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' The criteria overloads pass Nothing as the entity. They therefore need a non-empty
            ' criteria, since the entity is read only on the key path.
            Return g_PLRDalc.Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary> 
        ''' Deletes a record from the "g_PLR" table by a composite primary key.
        ''' </summary> 
        ''' <param name="criteria"></param> 
        ''' <param name="connectionStringName"></param> 
        Public Shared Function Delete(ByVal criteria As String, connectionStringName as string) As Integer
            ' Criteria-based delete on the named connection, without a transaction.
            Return g_PLRDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary> 
        ''' Deletes a record from the "g_PLR" table by a composite primary key.
        ''' </summary> 
        ''' <param name="criteria"></param> 
        ''' <param name="transaction"></param> 
        Public Shared Function Delete(ByVal criteria As string, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based delete inside the caller's transaction.
            Return g_PLRDalc.Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary> 
        ''' Deletes a record from the "g_PLR" table by a composite primary key.
        ''' </summary> 
        ''' <param name="g_plr"></param> 
        ''' <param name="criteria"></param> 
        ''' <param name="transaction"></param> 
        ''' <param name="connectionStringName"></param> 
        Public Shared Function Delete(ByVal g_plr As g_PLR,ByVal criteria As string, ByVal transaction As DbTransaction, connectionStringName as string) As Integer
            ' An empty connection name falls back to the configured default database.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim strSQL As New StringBuilder()
            
            strSQL.AppendFormat("delete from g_PLR")
            ' With no criteria, only the row whose PLRId matches is removed. Otherwise the
            ' criteria text decides which rows go, and it may match many rows.
            If string.IsNullOrEmpty(criteria) Then
                strSQL.AppendFormat(" where PLRId =  {0}", db.BuildParameterName("PLRId"))
            Else
                strSQL.AppendFormat(" where {0}", criteria)
            End If

            Dim cmd As DbCommand
            cmd = db.GetSqlStringCommand(strSQL.ToString())

            ' The key parameter is bound only when the key WHERE clause was used, mirroring the
            ' text built above.
            If string.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("PLRId"), DbType.Int32, g_plr.PLRId)
            End If
            
            Try
                ' Returns the number of rows deleted. It is 0 if nothing matched.
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no caller transaction owns it.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary> 
        ''' Selects records from the "g_PLR" table. 
        ''' </summary> 
        ''' <param name="criteria"></param> 
        ''' <param name="connectionStringName"></param> 
        ''' <returns>List(Of g_PLR)</returns>
        Public Shared Function Retrieve(ByVal criteria As String,connectionStringName as string) As List(Of g_PLR)
            ' select * returns every column. BuildList reads each model column by name, so the
            ' result must contain all of them.
            Dim strSQL As String = "select * from g_PLR"
            
            ' A Nothing or empty criteria returns every row in the table.
            If Not String.IsNullOrEmpty(criteria) Then
                strSQL += " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim readerDb As DbDataReader = Nothing

            Try
                ' BuildList reads the whole result before returning. The list is complete when the
                ' Finally block closes the reader.
                readerDb = CType(db.ExecuteReader(CommandType.Text, strSQL), DbDataReader)
                Return BuildList(readerDb)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed even when reading fails, and is skipped if it was never
                ' opened or is already closed.
                If readerDb IsNot Nothing AndAlso Not readerDb.IsClosed Then
                    readerDb.Close()
                End If
            End Try
        End Function

        ''' <summary> 
        ''' Selects all records from the "g_PLR" table. 
        ''' </summary> 
        Public Shared Function Retrieve() As List(Of g_PLR)
            ' Returns every row from the default database.
            Return g_PLRDalc.Retrieve(String.Empty,String.Empty)
        End Function

        ''' <summary> 
        ''' Selects records from the "g_PLR" table. 
        ''' </summary> 
        ''' <param name="criteria"></param> 
        ''' <returns>List(Of g_PLR)</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_PLR)
            ' Filters by raw criteria text on the default database.
            Return g_PLRDalc.Retrieve(criteria,String.Empty)
        End Function


        ''' <summary> 
        ''' Selects a single record from the "g_PLR" table.By a composite Primary Key
        ''' </summary> 
        ''' <param name="plrid"></param> 
        ''' <param name="connectionStringName"></param> 
        ''' <returns>g_PLR</returns>
        Public Shared Function RetrieveByKey(ByVal plrid As Int32,connectionStringName as string) As g_PLR
            ' The key is formatted into criteria, so plrid 7 runs "select * from g_PLR where PLRId
            ' = 7". The result is Nothing when no row matches; otherwise it is the first row
            ' returned.
            Dim lst As List(Of g_PLR) = Retrieve(string.Format("PLRId = {0}",plrid),connectionStringName)
            If lst.Count = 0 Then
                Return Nothing
            Else
                Return lst(0)
            End If
        End Function

        ''' <summary> 
        ''' Selects a single record from the "g_PLR" table.By a composite Primary Key
        ''' </summary> 
        ''' <param name="plrid"></param> 
        ''' <returns>g_PLR</returns>
        Public Shared Function RetrieveByKey(ByVal plrid As Int32) As g_PLR
            ' Key lookup on the default connection.
            Return g_PLRDalc.RetrieveByKey(plrid,String.Empty)
        End Function

        ''' <summary> 
        ''' Builds a list of g_PLR. 
        ''' </summary> 
        ''' <param name="dataReader"></param> 
        ''' <returns>List(Of g_PLR)</returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_PLR)
            ' Each row read becomes one new g_PLR, added in the order the reader returns rows.
            Dim g_plrCollection As New List(Of g_PLR)()
            Do While dataReader.Read()
                Dim info As New g_PLR()
                ' A NULL column is skipped, so its property stays Nothing. A NULL read back this
                ' way would be left unchanged by a later Update rather than cleared.
                If Not IsDBNull(dataReader("PLRId")) Then
                    info.PLRId = CInt(dataReader("PLRId"))
                End If
                If Not IsDBNull(dataReader("FromDate")) Then
                    info.FromDate = CDate(dataReader("FromDate"))
                End If
                If Not IsDBNull(dataReader("ToDate")) Then
                    info.ToDate = CDate(dataReader("ToDate"))
                End If
                If Not IsDBNull(dataReader("InterestRate")) Then
                    ' CDec and CInt convert the provider's boxed value to the property's
                    ' underlying type before it is stored in the nullable property.
                    info.InterestRate = CDec(dataReader("InterestRate"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    info.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    info.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    info.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    info.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                g_plrCollection.Add(info)
            Loop
            Return g_plrCollection
        End Function


        ''' <summary> 
        ''' Builds a list of g_PLR. 
        ''' </summary>
	    ''' <param name="dt"></param>
	    ''' <returns>List(Of g_PLR)</returns>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_PLR)
            ' An empty table returns Nothing rather than an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim objList As New List(Of g_PLR)()
            ' This first instance only supplies the property list. Each row gets a fresh object
            ' below.
            Dim obj As New g_PLR()
            Dim props As PropertyInfo() = obj.[GetType]().GetProperties()

            For Each dr As DataRow In dt.Rows
                obj = New g_PLR()

                For Each pr As PropertyInfo In props
                    ' Every public property name must exist as a column in dt, or the row indexer
                    ' throws. DBNull becomes Nothing. Other values are assigned as they are, so
                    ' column types must fit the properties, e.g. an Int32 column into an Int32?
                    ' property.
                    If dr(pr.Name) Is DBNull.Value Then
                        pr.SetValue(obj, Nothing, Nothing)
                    Else
                        pr.SetValue(obj, dr(pr.Name), Nothing)
                    End If
                Next
                objList.Add(obj)
            Next
            obj = Nothing

            props = Nothing

            Return objList
        End Function

	    ''' <summary> 
	    ''' Builds a DataTable from List of g_PLR. 
	    ''' </summary>
	    ''' <param name="g_plrList"></param>
	    ''' <returns>DataTable</returns>
	    Public Shared Function ToDataTable(g_plrList As List(Of g_PLR)) As DataTable
		    ' An empty list returns Nothing. Otherwise the column schema comes from the first
		    ' item's runtime type.
		    If g_plrList.Count = 0 Then
			    Return Nothing
		    End If

            Dim props As PropertyInfo() = g_plrList(0).[GetType]().GetProperties()
            Dim table As New DataTable()
            For Each pr As PropertyInfo In props

                ' A DataColumn cannot use a Nullable type, so the inner type name is cut from the
                ' type's text. For Int32?, "System.Nullable`1[System.Int32]" is cut at "[" to
                ' "[System.Int32]". Removing the brackets gives "System.Int32", which Type.GetType
                ' resolves without throwing and ignoring case.
                If pr.PropertyType.IsGenericType Then
                    table.Columns.Add(New DataColumn(pr.Name, Type.[GetType](pr.PropertyType.ToString().Substring(pr.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    table.Columns.Add(New DataColumn(pr.Name, pr.PropertyType))
                End If
            Next

            Dim obj As g_PLR
            Dim row As DataRow
            For i As Integer = 0 To g_plrList.Count - 1
                obj = g_plrList(i)
                row = table.NewRow()

                For Each pr As PropertyInfo In props
                    ' Nothing becomes DBNull, so missing values appear as database-style nulls in
                    ' the table.
                    If pr.GetValue(obj, Nothing) Is Nothing Then
                        row(pr.Name) = DBNull.Value
                    Else
                        row(pr.Name) = pr.GetValue(obj, Nothing)
                    End If
                Next

                ' Rows are added in list order, one per object.
                table.Rows.Add(row)
            Next
            row = Nothing

            props = Nothing

            Return table
        End Function

    End Class
End Namespace
