Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection

Namespace DataAccessLayer
    Public Class b_DocumentLogDalc

#Region "       Public static methods       "

#Region "      Insert method    "
        ''' <summary>
        ''' Passes a literal 0 in the ByRef key slot, so the generated DocumentLogId is thrown away.
        ''' The other overloads without a DocumentLogId argument do the same.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_documentlog As b_DocumentLog)
            Insert(b_documentlog, Nothing, String.Empty, 0)
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_documentlog As b_DocumentLog, ByVal connectionStringName As String)
            Insert(b_documentlog, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Hands the caller's variable through ByRef, so after the call it holds the key the
        ''' database generated for the new row.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_documentlog As b_DocumentLog, ByRef DocumentLogId As Integer)
            Insert(b_documentlog, Nothing, String.Empty, DocumentLogId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_documentlog As b_DocumentLog, ByVal connectionStringName As String, ByRef DocumentLogId As Integer)
            Insert(b_documentlog, Nothing, connectionStringName, DocumentLogId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_documentlog As b_DocumentLog, ByVal transaction As DbTransaction, ByRef DocumentLogId As Integer)
            Insert(b_documentlog, transaction, String.Empty, DocumentLogId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_documentlog As b_DocumentLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(b_documentlog, transaction, connectionStringName, 0)
        End Sub


        Public Overloads Shared Sub Insert(ByVal b_documentlog As b_DocumentLog, ByVal transaction As DbTransaction)
            Insert(b_documentlog, transaction, String.Empty, 0)
        End Sub


        ''' <summary>
        ''' Full Insert. An empty or Nothing connectionStringName falls back to
        ''' ConfigManager.ConnectionStringName. With no transaction the command runs on its own
        ''' connection; with one, it runs inside that transaction and the caller decides whether to
        ''' commit or roll back.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_documentlog As b_DocumentLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DocumentLogId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As String
            Dim cmd As DbCommand
            Dim objValue As Object

            ' DocumentLogId is not in the column list: the database supplies it and it is read
            ' back through scope_identity(). The column names and the values list must stay in the
            ' same order, or values land in the wrong columns.
            Dim sqlBuilder As StringBuilder = New StringBuilder()
            sqlBuilder.Append("insert into b_DocumentLog(")
            sqlBuilder.Append("[MovementDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifedBy], [LastModifiedOn]")

            sqlBuilder.Append(") values( ")
            sqlBuilder.AppendFormat("{0}", db.BuildParameterName("MovementDate"))
            sqlBuilder.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            sqlBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifedBy"))
            sqlBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlBuilder.Append(")")
            ' Appended to the same batch, so ExecuteScalar returns the identity produced by this
            ' insert in the current scope. CInt turns that numeric into Integer, for example a
            ' returned 57 leaves DocumentLogId = 57.
            sqlBuilder.Append(" select scope_identity()")

            sqlCommand = sqlBuilder.ToString()

            cmd = db.GetSqlStringCommand(sqlCommand)


            ' A Nothing date and DateTime.MinValue both become SQL NULL. CreatedOn and
            ' LastModifiedOn below follow the same rule.
            If Not b_documentlog.MovementDate Is Nothing AndAlso b_documentlog.MovementDate.Value <> DateTime.MinValue Then
                objValue = b_documentlog.MovementDate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MovementDate"), DbType.DateTime, objValue)

            If Not b_documentlog.Remarks Is Nothing Then
                objValue = b_documentlog.Remarks
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, objValue)

            ' The integer columns are only checked for Nothing, so Integer.MinValue is stored as
            ' that number here, whereas Update writes NULL for it.
            If Not b_documentlog.CreatedBy Is Nothing Then
                objValue = b_documentlog.CreatedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

            If Not b_documentlog.CreatedOn Is Nothing AndAlso b_documentlog.CreatedOn.Value <> DateTime.MinValue Then
                objValue = b_documentlog.CreatedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

            If Not b_documentlog.LastModifedBy Is Nothing Then
                objValue = b_documentlog.LastModifedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifedBy"), DbType.Int32, objValue)

            If Not b_documentlog.LastModifiedOn Is Nothing AndAlso b_documentlog.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = b_documentlog.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            Try
                If transaction Is Nothing Then
                    DocumentLogId = CInt(db.ExecuteScalar(cmd))
                Else
                    DocumentLogId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was given, because a caller's
                ' transaction owns its connection and later commands must still run on it before
                ' the commit.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region "      Update method    "

        ''' <summary>
        ''' Overloads without criteria update the one row whose DocumentLogId equals the entity's
        ''' key.
        ''' </summary>
        Public Shared Function Update(ByVal b_documentlog As b_DocumentLog) As Integer
            Return Update(b_documentlog, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_documentlog As b_DocumentLog, ByVal transaction As DbTransaction) As Integer
            Return Update(b_documentlog, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_documentlog As b_DocumentLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_documentlog, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal b_documentlog As b_DocumentLog, ByVal criteria As String) As Integer
            Return Update(b_documentlog, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_documentlog As b_DocumentLog, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_documentlog, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal b_documentlog As b_DocumentLog, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_documentlog, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full Update. A property that is Nothing leaves its column unchanged. A date equal to
        ''' Date.MinValue or an integer equal to Integer.MinValue writes NULL. Remarks has no such
        ''' marker, so any non-Nothing string, including an empty one, is written as given. Returns
        ''' the number of rows affected.
        ''' </summary>
        Public Shared Function Update(ByVal b_documentlog As b_DocumentLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlBuilder As StringBuilder = New StringBuilder()

            ' The separator check reads the builder's text so far, so ", " goes only between
            ' assignments. Example: with MovementDate and CreatedBy set and the rest Nothing, this
            ' builds "MovementDate = p1, CreatedBy = p2", where p1 and p2 are the provider's
            ' parameter names.
            If b_documentlog.MovementDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("MovementDate = {0}", db.BuildParameterName("MovementDate"))
            End If

            If b_documentlog.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If b_documentlog.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If b_documentlog.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If b_documentlog.LastModifedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("LastModifedBy = {0}", db.BuildParameterName("LastModifedBy"))
            End If

            If b_documentlog.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                    sqlBuilder.Append(", ")
                End If
                sqlBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If


            ' When all six properties are Nothing there is nothing to set, so no statement is sent
            ' and 0 is returned, the same as a match on no rows.
            If sqlBuilder.Length = 0 Then
                Return 0
            End If

            ' A non-empty criteria replaces the key filter entirely. Every row it matches receives
            ' the same values, and the entity's DocumentLogId is then ignored.
            If String.IsNullOrEmpty(criteria) Then
                sqlBuilder.AppendFormat("  where  DocumentLogId = {0}", db.BuildParameterName("DocumentLogId"))
            Else
                sqlBuilder.AppendFormat(" where {0}", criteria)
            End If

            'Prepare the final SQL Query string by inserting table name and selected fields.
            sqlBuilder.Insert(0, "update b_DocumentLog set ")

            cmd = db.GetSqlStringCommand(sqlBuilder.ToString())

            ' Parameters are added under exactly the same Nothing checks that built the SET list.
            ' Changing one side without the other leaves a placeholder without a parameter, or an
            ' extra parameter.
            If b_documentlog.MovementDate IsNot Nothing Then

                If b_documentlog.MovementDate.Value = Date.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("MovementDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("MovementDate"), DbType.DateTime, b_documentlog.MovementDate)
                End If
            End If

            If b_documentlog.Remarks IsNot Nothing Then

                db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, b_documentlog.Remarks)
            End If

            If b_documentlog.CreatedBy IsNot Nothing Then

                If b_documentlog.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_documentlog.CreatedBy)
                End If
            End If

            If b_documentlog.CreatedOn IsNot Nothing Then

                If b_documentlog.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_documentlog.CreatedOn)
                End If
            End If

            If b_documentlog.LastModifedBy IsNot Nothing Then

                If b_documentlog.LastModifedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifedBy"), DbType.Int32, b_documentlog.LastModifedBy)
                End If
            End If

            If b_documentlog.LastModifiedOn IsNot Nothing Then

                If b_documentlog.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_documentlog.LastModifiedOn)
                End If
            End If

            ' Must agree with the earlier criteria check: the DocumentLogId parameter exists only
            ' when the key filter placeholder was written.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("DocumentLogId"), DbType.Int32, b_documentlog.DocumentLogId)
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
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "      Delete method    "

        ''' <summary>
        ''' The key-based deletes read b_documentlog.DocumentLogId, so the entity passed in must not
        ''' be Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal b_documentlog As b_DocumentLog) As Integer
            Return Delete(b_documentlog, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_documentlog As b_DocumentLog, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_documentlog, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_documentlog As b_DocumentLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_documentlog, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' The criteria-only overloads pass Nothing as the entity, so the criteria must be
        ''' non-empty. Otherwise the key branch reads DocumentLogId from Nothing.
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
        ''' Full Delete. With criteria, every row matching the raw text after " where " is removed.
        ''' Without criteria, only the row with the entity's key is removed. Returns the number of
        ''' rows deleted.
        ''' </summary>
        Public Shared Function Delete(ByVal b_documentlog As b_DocumentLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlBuilder As StringBuilder = New StringBuilder()

            sqlBuilder.AppendFormat("delete from b_DocumentLog")

            If String.IsNullOrEmpty(criteria) Then
                sqlBuilder.AppendFormat(" where DocumentLogId =  {0}", db.BuildParameterName("DocumentLogId"))
            Else
                sqlBuilder.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlBuilder.ToString())

            ' Repeats the earlier criteria test, so the DocumentLogId parameter is added only when
            ' its placeholder is in the SQL.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("DocumentLogId"), DbType.Int32, b_documentlog.DocumentLogId)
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
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function
#End Region

#Region "      Retrieve methods "

        ''' <summary>
        ''' Full Retrieve. The criteria text is appended verbatim after " where ", and an empty
        ''' criteria returns every row. No transaction is used. When nothing matches, the result is
        ''' an empty list rather than Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_DocumentLog)
            Dim selectClause As String = "select * from b_DocumentLog"
            If Not String.IsNullOrEmpty(criteria) Then
                selectClause &= " where " & criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing

            Try
                dataReader = db.ExecuteReader(CommandType.Text, selectClause)

                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closing in Finally releases the reader whether BuildList finishes or throws.
                ' BuildList has already read every row before returning, so closing here loses
                ' nothing.
                If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If
            End Try

        End Function

        Public Shared Function Retrieve() As List(Of b_DocumentLog)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_DocumentLog)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' The key is formatted straight into the criteria, for example 42 gives "select * from
        ''' b_DocumentLog where DocumentLogId = 42". Returns the first row, or Nothing when there
        ''' are none.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal documentlogid As Integer, ByVal connectionStringName As String) As b_DocumentLog
            Dim b_documentlogList As List(Of b_DocumentLog) = Retrieve(String.Format("DocumentLogId = {0}", documentlogid), connectionStringName)

            If b_documentlogList.Count = 0 Then
                Return Nothing
            End If
            Return b_documentlogList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal documentlogid As Integer) As b_DocumentLog
            Return RetrieveByKey(documentlogid, String.Empty)
        End Function

#End Region


#Region " Retrieve Criteria string through list"

        ''' <summary>
        ''' Reads every row until Read returns False and creates a new b_DocumentLog for each one.
        ''' Columns are looked up by name, so the reader must expose all seven columns. A DBNull
        ''' column is skipped, which leaves that property at its default Nothing.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_DocumentLog)
            Dim b_documentlogList As List(Of b_DocumentLog) = New List(Of b_DocumentLog)
            While dataReader.Read()
                Dim documentLog As b_DocumentLog = New b_DocumentLog()


                If Not IsDBNull(dataReader("DocumentLogId")) Then
                    documentLog.DocumentLogId = CInt(dataReader("DocumentLogId"))

                End If



                If Not IsDBNull(dataReader("MovementDate")) Then
                    documentLog.MovementDate = CDate(dataReader("MovementDate"))

                End If



                If Not IsDBNull(dataReader("Remarks")) Then
                    documentLog.Remarks = CStr(dataReader("Remarks"))

                End If



                If Not IsDBNull(dataReader("CreatedBy")) Then
                    documentLog.CreatedBy = CInt(dataReader("CreatedBy"))

                End If



                If Not IsDBNull(dataReader("CreatedOn")) Then
                    documentLog.CreatedOn = CDate(dataReader("CreatedOn"))

                End If



                If Not IsDBNull(dataReader("LastModifedBy")) Then
                    documentLog.LastModifedBy = CInt(dataReader("LastModifedBy"))

                End If



                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    documentLog.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                End If


                b_documentlogList.Add(documentLog)
            End While

            Return b_documentlogList
        End Function

#End Region




#End Region


#Region "      Public  Helper methods           "

#Region "       ToList method       "

        ''' <summary>
        ''' An empty table returns Nothing, not an empty list. The table needs a column named after
        ''' every public property of b_DocumentLog, inherited ones included, or the row lookup
        ''' throws. Values are assigned without conversion, so each column's type must fit its
        ''' property.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of b_DocumentLog)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim b_documentlogList As New List(Of b_DocumentLog)
            ' This first instance only supplies the property list; the loop replaces it for every
            ' row.
            Dim documentLog As New b_DocumentLog()

            Dim properties As PropertyInfo() = documentLog.[GetType]().GetProperties()
            For Each row As DataRow In dt.Rows
                ' A fresh instance for each row keeps the list entries from sharing one object.
                documentLog = New b_DocumentLog()
                For Each [property] As PropertyInfo In properties
                    If row([property].Name) Is DBNull.Value Then
                        [property].SetValue(documentLog, Nothing, Nothing)
                    Else
                        [property].SetValue(documentLog, row([property].Name), Nothing)
                    End If
                Next
                b_documentlogList.Add(documentLog)
            Next


            documentLog = Nothing
            properties = Nothing
            Return b_documentlogList
        End Function

#End Region
#Region "       ToDataTable method       "

        ''' <summary>
        ''' An empty list returns Nothing. The columns come from the public properties of the first
        ''' element's runtime type and are used for every row.
        ''' </summary>
        Public Shared Function ToDataTable(b_documentlogList As List(Of b_DocumentLog)) As DataTable
            If b_documentlogList.Count = 0 Then
                Return Nothing
            End If

            Dim properties As PropertyInfo() = b_documentlogList(0).[GetType]().GetProperties()
            Dim resultTable = New DataTable()
            Dim newRow As DataRow

            Dim index = 0
            While index < properties.Length
                Dim [property] = properties(index)
                ' DataColumn does not take Nullable types, so the inner type name is cut out of
                ' the type's text. Example: Nullable(Of Integer) prints as
                ' "System.Nullable`1[System.Int32]", and the substring with brackets removed gives
                ' "System.Int32". Type.GetType is called with throwOnError False and ignoreCase
                ' True.
                If [property].PropertyType.IsGenericType Then
                    resultTable.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    resultTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                index += 1
            End While

            index = 0
            While index < b_documentlogList.Count
                Dim documentLog = b_documentlogList(index)
                newRow = resultTable.NewRow()
                For Each [property] As PropertyInfo In properties
                    ' A property that is Nothing is stored as DBNull.Value, the marker a DataRow
                    ' uses for a missing value.
                    If [property].GetValue(documentLog, Nothing) Is Nothing Then
                        newRow([property].Name) = DBNull.Value
                    Else
                        newRow([property].Name) = [property].GetValue(documentLog, Nothing)
                    End If
                Next
                resultTable.Rows.Add(newRow)
                index += 1
            End While

            newRow = Nothing
            properties = Nothing
            Return resultTable
        End Function

#End Region

#End Region

    End Class
End Namespace
