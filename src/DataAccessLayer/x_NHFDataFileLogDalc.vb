#Region " Imports "

Imports System
Imports System.Linq
Imports System.Text
Imports System.Reflection
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

#Region " x_NHFDataFileLogDalc "

    ''' <summary>
    ''' A simple data access component for the table x_NHFDataFileLog
    ''' </summary>
    Public Class x_NHFDataFileLogDalc

#Region " Insert Methods (8) "

        ''' <summary>
        ''' Inserts a row into the x_NHFDataFileLog table.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to insert</param>
        Public Shared Sub Insert(ByVal x_nhfdatafilelog As x_NHFDataFileLog)

            ' A literal passed ByRef receives the new id in a temporary, so the id is discarded.
            ' Callers that need it use an overload taking a variable.
            Insert(x_nhfdatafilelog, Nothing, String.Empty, Nothing)

        End Sub
        ''' <summary>
        ''' Inserts a row into the x_NHFDataFileLog table.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to insert</param>
        ''' <param name="connectionStringName">Connection string to use (as named in your configuration file)</param>
        Public Shared Sub Insert(ByVal x_nhfdatafilelog As x_NHFDataFileLog, _
            ByVal connectionStringName As [String])


            Insert(x_nhfdatafilelog, Nothing, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' The generated NHFDataFileLogId is written back through the ByRef argument.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByRef NHFDataFileLogId As Integer)

            Insert(x_nhfdatafilelog, Nothing, String.Empty, NHFDataFileLogId)

        End Sub
        Public Shared Sub Insert(ByVal x_nhfdatafilelog As x_NHFDataFileLog, _
                    ByVal connectionStringName As [String], ByRef NHFDataFileLogId As Integer)

            Insert(x_nhfdatafilelog, Nothing, connectionStringName, NHFDataFileLogId)

        End Sub

        ''' <summary>
        ''' Inserts a row into the x_NHFDataFileLog table.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to insert</param>
        ''' <param name="transaction">The DbTransaction object to use</param>
        Public Shared Sub Insert(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal transaction As DbTransaction, ByRef NHFDataFileLogId As Integer)

            Insert(x_nhfdatafilelog, transaction, String.Empty, NHFDataFileLogId)

        End Sub
        Public Shared Sub Insert(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal transaction As DbTransaction, ByVal connectionStringName As [String])

            Insert(x_nhfdatafilelog, transaction, connectionStringName, Nothing)

        End Sub
        Public Shared Sub Insert(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal transaction As DbTransaction)

            Insert(x_nhfdatafilelog, transaction, String.Empty, Nothing)

        End Sub
        Public Shared Sub Insert(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal transaction As DbTransaction, _
                         ByVal connectionStringName As [String], ByRef NHFDataFileLogId As Integer)


            Dim db As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand = Nothing

            Dim builder As New StringBuilder()
            Dim parameterValue As Object

            ' The column list and the parameter list must keep the same order. NHFDataFileLogId is
            ' omitted because the database generates it.
            builder.Append("insert into x_NHFDataFileLog(")
            builder.Append("[NHFNumber], [Amount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [NHFCollectionId]")
            builder.Append(") values( ")
            builder.AppendFormat("{0}", db.BuildParameterName("NHFNumber"))
            builder.AppendFormat(",{0}", db.BuildParameterName("Amount"))
            builder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            builder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            builder.AppendFormat(",{0}", db.BuildParameterName("NHFCollectionId"))
            builder.Append(")")

            ' scope_identity() runs in the same batch and scope as the insert, so ExecuteScalar
            ' gets this row's generated id rather than one produced elsewhere. The value is
            ' converted to Integer when assigned to NHFDataFileLogId.
            builder.Append(" select scope_identity()")

            sqlCommand = db.GetSqlStringCommand(builder.ToString())

            ' Every one of the seven parameters is always added because the insert text names all
            ' seven. Nothing is sent as DBNull so the column is stored as NULL. So is
            ' DateTime.MinValue. Unlike Update, other MinValue values are stored as given.
            If x_nhfdatafilelog.NHFNumber IsNot Nothing Then
                parameterValue = x_nhfdatafilelog.NHFNumber
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("NHFNumber"), DbType.String, parameterValue)

            If x_nhfdatafilelog.Amount IsNot Nothing Then
                parameterValue = x_nhfdatafilelog.Amount
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("Amount"), DbType.Decimal, parameterValue)

            If x_nhfdatafilelog.CreatedBy IsNot Nothing Then
                parameterValue = x_nhfdatafilelog.CreatedBy
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

            If x_nhfdatafilelog.CreatedOn IsNot Nothing AndAlso x_nhfdatafilelog.CreatedOn.Value <> DateTime.MinValue Then
                parameterValue = x_nhfdatafilelog.CreatedOn
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

            If x_nhfdatafilelog.LastModifiedBy IsNot Nothing Then
                parameterValue = x_nhfdatafilelog.LastModifiedBy
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

            If x_nhfdatafilelog.LastModifiedOn IsNot Nothing AndAlso x_nhfdatafilelog.LastModifiedOn.Value <> DateTime.MinValue Then
                parameterValue = x_nhfdatafilelog.LastModifiedOn
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

            If x_nhfdatafilelog.NHFCollectionId IsNot Nothing Then
                parameterValue = x_nhfdatafilelog.NHFCollectionId
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, parameterValue)

            Try

                If transaction Is Nothing Then
                    NHFDataFileLogId = db.ExecuteScalar(sqlCommand)
                Else
                    NHFDataFileLogId = db.ExecuteScalar(sqlCommand, transaction)
                End If

            Catch ex As Exception

                Throw ex


            Finally

                ' A caller-supplied transaction owns its connection, and that connection must stay
                ' open for the caller's later steps and commit. Only a connection this method used
                ' on its own is closed.
                If transaction Is Nothing Then

                    ' The command may have no connection, or one already closed, so both are
                    ' checked before closing.
                    If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If

                End If

            End Try

        End Sub

#End Region

#Region " Update Methods (7) "

        ''' <summary>
        ''' Updates a record in the x_NHFDataFileLog table.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to update</param>
        Public Shared Function Update(ByVal x_nhfdatafilelog As x_NHFDataFileLog) As Integer

            Dim retValue As Integer
            ' Nothing criteria means the row is chosen by the record's NHFDataFileLogId.
            retValue = Update(x_nhfdatafilelog, Nothing, Nothing, String.Empty)
            Return retValue

        End Function

        ''' <summary>
        ''' Updates a record in the x_NHFDataFileLog table.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to update</param>
        ''' <param name="transaction">The DbTransaction object to use</param>
        Public Shared Function Update(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal transaction As DbTransaction) As Integer

            Dim retValue As Integer
            retValue = Update(x_nhfdatafilelog, Nothing, transaction, String.Empty)
            Return retValue

        End Function
        ''' <summary>
        ''' Updates a record in the x_NHFDataFileLog table.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to update</param>
        ''' <param name="transaction">The DbTransaction object to use</param>
        ''' <param name="connectionStringName">Connection string to use (as named in your configuration file)</param>
        Public Shared Function Update(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal transaction As DbTransaction, _
                    ByVal connectionStringName As String) As Integer

            Dim retValue As Integer
            retValue = Update(x_nhfdatafilelog, Nothing, transaction, connectionStringName)
            Return retValue

        End Function

        ''' <summary>
        ''' Updates a record in the x_NHFDataFileLog table. A where clause can be specified.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to update</param>
        ''' <param name="criteria">A filter for the update.</param>
        Public Shared Function Update(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal criteria As String) As Integer

            Dim retValue As Integer
            retValue = Update(x_nhfdatafilelog, criteria, Nothing, String.Empty)
            Return retValue

        End Function

        ''' <summary>
        ''' Updates a record in the x_NHFDataFileLog table. A where clause can be specified.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to update</param>
        ''' <param name="criteria">A filter for the update.</param>
        ''' <param name="connectionStringName">Connection string to use (as named in your configuration file)</param>
        Public Shared Function Update(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal criteria As String, _
                        ByVal connectionStringName As String) As Integer

            Dim retValue As Integer
            retValue = Update(x_nhfdatafilelog, criteria, Nothing, connectionStringName)
            Return retValue

        End Function


        ''' <summary>
        ''' Updates a record in the x_NHFDataFileLog table. A where clause can be specified.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to update</param>
        ''' <param name="criteria">A filter for the update.</param>
        ''' <param name="transaction">The DbTransaction object to use</param>
        Public Shared Function Update(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Dim retValue As Integer
            retValue = Update(x_nhfdatafilelog, criteria, transaction, String.Empty)
            Return retValue

        End Function


        ''' <summary>
        ''' Updates a record in the x_NHFDataFileLog table.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to update</param>
        ''' <param name="transaction">The DbTransaction object to use</param>
        ''' <param name="connectionStringName">Connection string to use (as named in your configuration file)</param>
        ''' <param name="criteria">A filter for the update.</param>
        Public Shared Function Update(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal criteria As String, ByVal transaction As DbTransaction, _
                    ByVal connectionStringName As String) As Integer


            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand


            Dim rowsAffected As Integer
            Dim builder As New StringBuilder()


            ' Only non-Nothing properties go into the set list, so here Nothing means "leave the
            ' column unchanged", while Insert writes NULL for it. If every property is
            ' Nothing, the set list is empty, no statement is sent and 0 is returned.
            If x_nhfdatafilelog.NHFNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("NHFNumber = {0}", db.BuildParameterName("NHFNumber"))
            End If

            If x_nhfdatafilelog.Amount IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
            End If

            If x_nhfdatafilelog.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_nhfdatafilelog.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_nhfdatafilelog.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_nhfdatafilelog.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If x_nhfdatafilelog.NHFCollectionId IsNot Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("NHFCollectionId = {0}", db.BuildParameterName("NHFCollectionId"))
            End If

            If builder.Length = 0 Then
                Return 0
            End If

            ' Non-empty criteria replace the key filter entirely and are appended verbatim as SQL.
            ' They can therefore match many rows, and the record's NHFDataFileLogId is not used.
            If String.IsNullOrEmpty(criteria) Then
                builder.AppendFormat("  where  NHFDataFileLogId = {0}", db.BuildParameterName("NHFDataFileLogId"))
            Else
                builder.AppendFormat(" where {0}", criteria)
            End If


            ' The "update ... set" prefix is added last so that the emptiness checks above see
            ' only set items and put a comma only between them.
            builder.Insert(0, "update x_NHFDataFileLog set ")


            sqlCommand = db.GetSqlStringCommand(builder.ToString())

            ' Each parameter is added under the same condition that put its column into the set
            ' list above. The two sets of checks must stay in step.
            If x_nhfdatafilelog.NHFNumber IsNot Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("NHFNumber"), DbType.String, x_nhfdatafilelog.NHFNumber)
            End If

            If x_nhfdatafilelog.Amount IsNot Nothing Then
                ' Decimal.MinValue is the marker for "set this column to NULL", because Nothing
                ' already means "leave unchanged". For example, Amount = Decimal.MinValue writes
                ' NULL, and Amount = 12.5 writes 12.5. NHFNumber has no such marker, so Update
                ' cannot set it to NULL.
                If x_nhfdatafilelog.Amount.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("Amount"), DbType.Decimal, x_nhfdatafilelog.Amount)
                End If
            End If

            If x_nhfdatafilelog.CreatedBy IsNot Nothing Then
                If x_nhfdatafilelog.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_nhfdatafilelog.CreatedBy)
                End If
            End If

            If x_nhfdatafilelog.CreatedOn IsNot Nothing Then
                If x_nhfdatafilelog.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_nhfdatafilelog.CreatedOn)
                End If
            End If

            If x_nhfdatafilelog.LastModifiedBy IsNot Nothing Then
                If x_nhfdatafilelog.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_nhfdatafilelog.LastModifiedBy)
                End If
            End If

            If x_nhfdatafilelog.LastModifiedOn IsNot Nothing Then
                If x_nhfdatafilelog.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_nhfdatafilelog.LastModifiedOn)
                End If
            End If

            If x_nhfdatafilelog.NHFCollectionId IsNot Nothing Then
                If x_nhfdatafilelog.NHFCollectionId.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("NHFCollectionId"), DbType.Int32, x_nhfdatafilelog.NHFCollectionId)
                End If
            End If

            ' The key parameter exists only when the where clause references it.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("NHFDataFileLogId"), DbType.Int32, x_nhfdatafilelog.NHFDataFileLogId)
            End If


            Try

                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
                End If

            Catch ex As Exception

                Throw ex


            Finally

                If transaction Is Nothing Then

                    If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If

                End If

            End Try

            ' The number of rows changed. It is 0 when no row matched the key or the criteria.
            Return rowsAffected

        End Function

#End Region

#Region " Delete Methods (7)"

        ''' <summary>
        ''' Deletes a record from the x_NHFDataFileLog table by its primary key.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to delete</param>

        Public Shared Function Delete(ByVal x_nhfdatafilelog As x_NHFDataFileLog) As Integer

            Dim retVaue As Integer
            ' Nothing criteria means the row is deleted by the record's NHFDataFileLogId.
            retVaue = Delete(x_nhfdatafilelog, Nothing, Nothing, String.Empty)
            Return retVaue

        End Function

        ''' <summary>
        ''' Deletes a record from the x_NHFDataFileLog table by its primary key.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to delete</param>
        ''' <param name="transaction">A DbTransaction object</param>

        Public Shared Function Delete(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal transaction As DbTransaction) As Integer

            Dim retVaue As Integer
            retVaue = Delete(x_nhfdatafilelog, Nothing, transaction, String.Empty)
            Return retVaue

        End Function

        ''' <summary>
        ''' Deletes a record from the x_NHFDataFileLog table by its primary key.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to delete</param>
        ''' <param name="transaction">A DbTransaction object</param>
        ''' <param name="connectionStringName">Connection string to use (as named in your configuration file)</param>

        Public Shared Function Delete(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal transaction As DbTransaction, _
                    ByVal connectionStringName As String) As Integer

            Dim retVaue As Integer
            retVaue = Delete(x_nhfdatafilelog, Nothing, transaction, connectionStringName)
            Return retVaue

        End Function

        ''' <summary>
        ''' Deletes a record from the x_NHFDataFileLog table by a criteria.
        ''' </summary>
        ''' <param name="criteria">An SQL string which is a filter for the records to be deleted.</param>

        Public Shared Function Delete(ByVal criteria As String) As Integer

            Dim retValue As Integer
            ' No record is passed, so criteria must be non-empty. Otherwise the key lookup below
            ' reads NHFDataFileLogId from Nothing.
            retValue = Delete(Nothing, criteria, Nothing, String.Empty)
            Return retValue

        End Function

        ''' <summary>
        ''' Deletes a record from the x_NHFDataFileLog table by a criteria.
        ''' </summary>
        ''' <param name="criteria">An SQL string which is a filter for the records to be deleted.</param>
        ''' <param name="connectionStringName">Connection string to use (as named in your configuration file)</param>

        Public Shared Function Delete(ByVal criteria As String, _
                        ByVal connectionStringName As String) As Integer

            Dim retValue As Integer
            retValue = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return retValue

        End Function

        ''' <summary>
        ''' Deletes a record from the x_NHFDataFileLog table by a criteria.
        ''' </summary>
        ''' <param name="criteria">An SQL string which is a filter for the records to be deleted.</param>
        ''' <param name="transaction">A DbTransaction object</param>

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Dim retVaue As Integer
            retVaue = Delete(Nothing, criteria, transaction, String.Empty)
            Return retVaue

        End Function

        ''' <summary>
        ''' Deletes a record from the x_NHFDataFileLog table by a criteria.
        ''' </summary>
        ''' <param name="x_nhfdatafilelog">x_NHFDataFileLog object to delete</param>
        ''' <param name="criteria">An SQL string which is a filter for the records to be deleted.</param>
        ''' <param name="transaction">A DbTransaction object</param>
        ''' <param name="connectionStringName">Connection string to use (as named in your configuration file)</param>

        Public Shared Function Delete(ByVal x_nhfdatafilelog As x_NHFDataFileLog, ByVal criteria As String, ByVal transaction As DbTransaction, _
                    ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand

            Dim rowsAffected As Integer
            Dim builder As New StringBuilder()

            builder.AppendFormat("delete from x_NHFDataFileLog")

            ' With criteria the record argument is ignored, and every row the filter matches is
            ' deleted.
            If String.IsNullOrEmpty(criteria) Then
                builder.AppendFormat(" where NHFDataFileLogId =  {0}", db.BuildParameterName("NHFDataFileLogId"))
            Else
                builder.AppendFormat(" where {0}", criteria)
            End If


            sqlCommand = db.GetSqlStringCommand(builder.ToString())

            ' Only the key form needs the parameter, and it requires a non-Nothing record.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("NHFDataFileLogId"), DbType.Int32, x_nhfdatafilelog.NHFDataFileLogId)
            End If


            Try

                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
                End If

            Catch ex As Exception

                Throw ex


            Finally

                If transaction Is Nothing Then

                    If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If

                End If

            End Try

            ' The number of rows removed, which is 0 when nothing matched.
            Return rowsAffected

        End Function

#End Region

#Region " Retrieve Methods (5) "

        ''' <summary>
        ''' Retrieves a list of x_NHFDataFileLog objects.
        ''' </summary>
        ''' <param name="criteria">An SQL string which is a filter for the results.</param>
        ''' <param name="connectionStringName">Connection string to use (as named in your configuration file)</param>

        Public Shared Function Retrieve(ByVal criteria As String, _
                         ByVal connectionStringName As String) As List(Of x_NHFDataFileLog)

            Dim sql As String = "select * from x_NHFDataFileLog"

            ' Empty criteria return every row in the table, and non-empty criteria are appended
            ' verbatim after "where".
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing

            Try

                dataReader = db.ExecuteReader(CommandType.Text, sql)

                ' Finally runs after BuildList has read every row, so the list is complete before
                ' the reader is closed. The reader is also closed when BuildList throws.
                Return BuildList(dataReader)


            Catch ex As Exception

                Throw ex

            Finally

                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If

            End Try

        End Function

        ''' <summary>
        ''' Retrieves a list of x_NHFDataFileLog objects.
        ''' </summary>  

        Public Shared Function Retrieve() As List(Of x_NHFDataFileLog)

            Dim retList As List(Of x_NHFDataFileLog)
            retList = Retrieve(String.Empty, String.Empty)
            Return retList

        End Function

        ''' <summary>
        ''' Retrieves a list of x_NHFDataFileLog objects.
        ''' </summary>
        ''' <param name="criteria">An SQL string which is a filter for the results.</param>  

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_NHFDataFileLog)

            Dim retList As List(Of x_NHFDataFileLog)
            retList = Retrieve(criteria, String.Empty)
            Return retList

        End Function


        ''' <summary>
        ''' Retrieves an x_NHFDataFileLog object.
        ''' </summary>  

        Public Shared Function RetrieveByKey(ByVal nhfdatafilelogid As Integer, ByVal connectionStringName As String) As x_NHFDataFileLog

            Dim retList As List(Of x_NHFDataFileLog)

            ' The key is an Integer, so the generated filter is always a plain number comparison.
            retList = Retrieve(String.Format("NHFDataFileLogId = {0}", nhfdatafilelogid), connectionStringName)
            ' No match gives Nothing, and with several matches only the first is returned.
            If retList.Count = 0 Then
                Return Nothing
            Else
                Return retList(0)
            End If

        End Function

        ''' <summary>
        ''' Retrieves an x_NHFDataFileLog object.
        ''' </summary>  

        Public Shared Function RetrieveByKey(ByVal nhfdatafilelogid As Integer) As x_NHFDataFileLog

            Dim retValue As x_NHFDataFileLog
            retValue = RetrieveByKey(nhfdatafilelogid, String.Empty)
            Return retValue

        End Function

#End Region

#Region " BuildList Method "

        ''' <summary>
        '''Build the List from the data reader.
        ''' </summary>
        ''' <param name="dataReader">An IDataReader object used to populate the list of x_NHFDataFileLog objects.</param>  

        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_NHFDataFileLog)

            Dim retList As New List(Of x_NHFDataFileLog)
            Dim x_nhfdatafilelog As x_NHFDataFileLog

            While dataReader.Read()

                x_nhfdatafilelog = New x_NHFDataFileLog()

                ' A DBNull column leaves the property as the new object set it. Columns are read
                ' by name, so their order in "select *" does not matter, but each name must exist.
                If Not (IsDBNull(dataReader("NHFDataFileLogId"))) Then
                    x_nhfdatafilelog.NHFDataFileLogId = CType(dataReader("NHFDataFileLogId"), Integer)
                End If

                If Not (IsDBNull(dataReader("NHFNumber"))) Then
                    x_nhfdatafilelog.NHFNumber = CType(dataReader("NHFNumber"), String)
                End If

                If Not (IsDBNull(dataReader("Amount"))) Then
                    x_nhfdatafilelog.Amount = CType(dataReader("Amount"), Decimal)
                End If

                If Not (IsDBNull(dataReader("CreatedBy"))) Then
                    x_nhfdatafilelog.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If

                If Not (IsDBNull(dataReader("CreatedOn"))) Then
                    x_nhfdatafilelog.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If

                If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
                    x_nhfdatafilelog.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If

                If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
                    x_nhfdatafilelog.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                If Not (IsDBNull(dataReader("NHFCollectionId"))) Then
                    x_nhfdatafilelog.NHFCollectionId = CType(dataReader("NHFCollectionId"), Integer)
                End If

                retList.Add(x_nhfdatafilelog)

            End While

            Return retList

        End Function

#End Region

#Region " ToListOfObjects Method "
        ''' <summary>
        ''' Build the List from the data table
        ''' </summary>
        ''' <param name="dt">A DataTable object.</param>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_NHFDataFileLog)

            ' An empty table gives Nothing rather than an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then Return Nothing

            Dim x_nhfdatafilelogList As List(Of x_NHFDataFileLog) = New List(Of x_NHFDataFileLog)
            ' This instance is used only to read the property list, and each row gets a fresh
            ' object below.
            Dim x_nhfdatafilelog As x_NHFDataFileLog = New x_NHFDataFileLog
            Dim Props As PropertyInfo() = x_nhfdatafilelog.[GetType]().GetProperties()
            Dim i, j As Integer
            Dim dr As DataRow

            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                x_nhfdatafilelog = New x_NHFDataFileLog

                For j = 0 To Props.Length - 1
                    Dim pi As PropertyInfo = Props(j)
                    ' Every public property needs a column of the same name, or dr(pi.Name)
                    ' throws. The column's value must also be assignable to the property type,
                    ' because SetValue does no conversion.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(x_nhfdatafilelog, Nothing, Nothing)
                    Else
                        pi.SetValue(x_nhfdatafilelog, dr(pi.Name), Nothing)
                    End If
                Next
                x_nhfdatafilelogList.Add(x_nhfdatafilelog)
            Next

            x_nhfdatafilelog = Nothing
            Props = Nothing
            Return x_nhfdatafilelogList

        End Function

        ''' <summary>
        ''' Build the data table from the list of objects
        ''' </summary>
        ''' <param name="x_nhfdatafilelogList">List of x_NHFDataFileLog objects</param>
        Public Shared Function ToDataTable(ByVal x_nhfdatafilelogList As List(Of x_NHFDataFileLog)) As DataTable

            ' An empty list gives Nothing rather than an empty table. Columns come from the first
            ' element's runtime type, so all elements must share it.
            If x_nhfdatafilelogList.Count = 0 Then Return Nothing

            Dim Props As PropertyInfo() = x_nhfdatafilelogList(0).[GetType]().GetProperties()
            Dim dt As New DataTable
            Dim dr As DataRow
            Dim i As Integer = 0
            While i < Props.Length

                Dim Prop As PropertyInfo = Props(i)
                If Prop.PropertyType.IsGenericType Then
                    ' DataColumn does not accept Nullable(Of T) as its type, so the type
                    ' argument's name is cut out instead. For example
                    ' "System.Nullable`1[System.Int32]" becomes "[System.Int32]" after Substring,
                    ' then "System.Int32" once the brackets are removed. The name carries no
                    ' assembly, so Type.GetType resolves it only for core library types or types
                    ' in this assembly.
                    dt.Columns.Add(New DataColumn(Prop.Name, Type.GetType(Prop.PropertyType.ToString.Substring(Prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(Prop.Name, Prop.PropertyType))
                End If
                i = i + 1
            End While

            i = 0
            While i < x_nhfdatafilelogList.Count
                Dim x_nhfdatafilelog As x_NHFDataFileLog = x_nhfdatafilelogList(i)
                dr = dt.NewRow()
                Dim j As Integer = 0
                While j < Props.Length

                    Dim pi As PropertyInfo = Props(j)
                    ' A DataRow represents a missing value as DBNull, so Nothing properties are
                    ' stored that way.
                    If pi.GetValue(x_nhfdatafilelog, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(x_nhfdatafilelog, Nothing)
                    End If

                    j = j + 1
                End While
                dt.Rows.Add(dr)
                i = i + 1
            End While

            dr = Nothing
            Props = Nothing
            Return dt

        End Function

#End Region

    End Class

#End Region


End Namespace
