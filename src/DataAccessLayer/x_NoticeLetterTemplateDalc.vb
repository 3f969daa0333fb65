Imports System
Imports System.Data
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    Public Class x_NoticeLetterTemplateDalc

#Region "Insert methods"
        ''' <summary> 
        ''' Inserts a x_NoticeLetterTemplate object into the database.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">The instance of x_NoticeLetterTemplate to be inserted.</param>
        Public Shared Sub Insert(x_noticelettertemplate As x_NoticeLetterTemplate)
            Dim NoticeLetterTemplateId As Integer = 0
            ' This overload discards the new id. It goes into a local the caller never sees.
            Insert(x_noticelettertemplate, Nothing, String.Empty, NoticeLetterTemplateId)
        End Sub
        ''' <summary> 
        ''' Inserts a x_NoticeLetterTemplate object into the database.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">The instance of x_NoticeLetterTemplate to be inserted.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Sub Insert(x_noticelettertemplate As x_NoticeLetterTemplate, connectionStringName As String)
            Dim NoticeLetterTemplateId As Integer = 0
            Insert(x_noticelettertemplate, Nothing, connectionStringName, NoticeLetterTemplateId)
        End Sub
        ''' <summary> 
        ''' Inserts a x_NoticeLetterTemplate object into the database.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">The instance of x_NoticeLetterTemplate to be inserted.</param>
        ''' <param name="NoticeLetterTemplateId">returns newly inserted id</param>
        Public Shared Sub Insert(ByVal x_noticelettertemplate As x_NoticeLetterTemplate, ByRef NoticeLetterTemplateId As Integer)
            Insert(x_noticelettertemplate, Nothing, String.Empty, NoticeLetterTemplateId)
        End Sub
        ''' <summary> 
        ''' Inserts a x_NoticeLetterTemplate object into the database.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">The instance of x_NoticeLetterTemplate to be inserted.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        ''' <param name="NoticeLetterTemplateId">returns newly inserted id</param>
        Public Shared Sub Insert(ByVal x_noticelettertemplate As x_NoticeLetterTemplate, ByVal connectionStringName As String, ByRef NoticeLetterTemplateId As Integer)
            Insert(x_noticelettertemplate, Nothing, connectionStringName, NoticeLetterTemplateId)
        End Sub
        ''' <summary> 
        ''' Inserts a x_NoticeLetterTemplate object into the database.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">The instance of x_NoticeLetterTemplate to be inserted.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="NoticeLetterTemplateId">returns newly inserted id</param>
        Public Shared Sub Insert(ByVal x_noticelettertemplate As x_NoticeLetterTemplate, ByVal transaction As DbTransaction, ByRef NoticeLetterTemplateId As Integer)
            ' The id is written back through the ByRef parameter only after ExecuteScalar
            ' succeeds. If it fails, the caller's variable keeps its old value.
            Insert(x_noticelettertemplate, transaction, String.Empty, NoticeLetterTemplateId)
        End Sub
        ''' <summary> 
        ''' Inserts a x_NoticeLetterTemplate object into the database.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">The instance of x_NoticeLetterTemplate to be inserted.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Sub Insert(ByVal x_noticelettertemplate As x_NoticeLetterTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim NoticeLetterTemplateId As Integer = 0
            Insert(x_noticelettertemplate, transaction, connectionStringName, NoticeLetterTemplateId)
        End Sub
        ''' <summary> 
        ''' Inserts a x_NoticeLetterTemplate object into the database.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">The instance of x_NoticeLetterTemplate to be inserted.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Sub Insert(x_noticelettertemplate As x_NoticeLetterTemplate, transaction As DbTransaction)
            Dim NoticeLetterTemplateId As Integer = 0
            Insert(x_noticelettertemplate, transaction, String.Empty, NoticeLetterTemplateId)
        End Sub
        ''' <summary> 
        ''' Inserts a x_NoticeLetterTemplate object into the database.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">The instance of x_NoticeLetterTemplate to be inserted.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        ''' <param name="NoticeLetterTemplateId">the newly inserted id</param>
        Public Shared Sub Insert(x_noticelettertemplate As x_NoticeLetterTemplate, transaction As DbTransaction, connectionStringName As String, ByRef NoticeLetterTemplateId As Integer)
            Dim db As Database
            ' An empty or Nothing connection string name selects the default name from
            ' ConfigManager. Any other value is looked up as a configured connection string name.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim paramValue As Object
            Dim sb As New StringBuilder()

            sb.Append("insert into x_NoticeLetterTemplate(")
            ' The column list and the values list below must stay in the same order. Values are
            ' matched to columns by position.
            sb.Append("[LetterTemplateName], [LetterFormat], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

            sb.Append(") values( ")
            ' BuildParameterName adds the provider's prefix, for example "LetterTemplateName"
            ' becomes "@LetterTemplateName" for SQL Server. The same call is used when adding each
            ' parameter so the names match.
            sb.AppendFormat("{0}", db.BuildParameterName("LetterTemplateName"))
            sb.AppendFormat(",{0}", db.BuildParameterName("LetterFormat"))
            sb.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sb.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sb.Append(")")

            ' The trailing select makes ExecuteScalar return the identity created by this insert
            ' in the same scope. Without it the scalar is Nothing and CInt gives 0. SQL Server
            ' returns that value as a decimal, which CInt narrows to Integer.
            sb.Append(" select scope_identity()")

            'backward comp, if an explicit transaction object is not passed
            'then create connection by itself
            cmd = db.GetSqlStringCommand(sb.ToString())
            ' On insert, Nothing becomes DBNull.Value. A parameter whose value is Nothing counts
            ' as not supplied, so DBNull is what actually writes NULL. DateTime.MinValue is also
            ' sent as DBNull; Int32.MinValue is written as an ordinary value.
            If x_noticelettertemplate.LetterTemplateName IsNot Nothing Then
                paramValue = x_noticelettertemplate.LetterTemplateName
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("LetterTemplateName"), DbType.String, paramValue)
            If x_noticelettertemplate.LetterFormat IsNot Nothing Then
                paramValue = x_noticelettertemplate.LetterFormat
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("LetterFormat"), DbType.String, paramValue)
            If x_noticelettertemplate.CreatedBy IsNot Nothing Then
                paramValue = x_noticelettertemplate.CreatedBy
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
            If x_noticelettertemplate.CreatedOn IsNot Nothing AndAlso x_noticelettertemplate.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = x_noticelettertemplate.CreatedOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
            If x_noticelettertemplate.LastModifiedBy IsNot Nothing Then
                paramValue = x_noticelettertemplate.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
            If x_noticelettertemplate.LastModifiedOn IsNot Nothing AndAlso x_noticelettertemplate.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = x_noticelettertemplate.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            Try
                ' With a transaction, the command runs on the caller's connection and inside the
                ' caller's transaction. Without one, the database object supplies its own
                ' connection.
                If transaction Is Nothing Then
                    NoticeLetterTemplateId = CInt(db.ExecuteScalar(cmd))
                Else
                    NoticeLetterTemplateId = CInt(db.ExecuteScalar(cmd, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                'backward comp, close connection if it was not transactional
                If transaction Is Nothing Then
                    If Not cmd.Connection Is Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update methods"
        ''' <summary>
        ''' Updates a record in the x_NoticeLetterTemplate table.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        Public Shared Function Update(x_noticelettertemplate As x_NoticeLetterTemplate) As Integer
            ' Passing Nothing as criteria means the row is found by the object's
            ' NoticeLetterTemplateId.
            Return Update(x_noticelettertemplate, Nothing, Nothing, String.Empty)
        End Function
        ''' <summary>
        ''' Updates a record in the x_NoticeLetterTemplate table.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Update(x_noticelettertemplate As x_NoticeLetterTemplate, transaction As DbTransaction) As Integer
            Return Update(x_noticelettertemplate, Nothing, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Updates a record in the x_NoticeLetterTemplate table.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Function Update(x_noticelettertemplate As x_NoticeLetterTemplate, transaction As DbTransaction, connectionStringName As String) As Integer
            Return Update(x_noticelettertemplate, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' Updates records in the x_NoticeLetterTemplate table.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        ''' <param name="criteria">A valid condition to update table.</param>
        Public Shared Function Update(x_noticelettertemplate As x_NoticeLetterTemplate, criteria As String) As Integer
            ' With criteria text, NoticeLetterTemplateId on the object is ignored. Every matching
            ' row gets the same non-Nothing values.
            Return Update(x_noticelettertemplate, criteria, Nothing, String.Empty)
        End Function
        ''' <summary>
        ''' Updates records in the x_NoticeLetterTemplate table.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        ''' <param name="criteria">A valid condition to update table.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Function Update(x_noticelettertemplate As x_NoticeLetterTemplate, criteria As String, connectionStringName As String) As Integer
            Return Update(x_noticelettertemplate, criteria, Nothing, connectionStringName)
        End Function
        ''' <summary>
        ''' Updates records in the x_NoticeLetterTemplate table.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="criteria">A valid condition to update table.</param>
        Public Shared Function Update(x_noticelettertemplate As x_NoticeLetterTemplate, criteria As String, transaction As DbTransaction) As Integer
            Return Update(x_noticelettertemplate, criteria, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Updates records in the x_NoticeLetterTemplate table.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="criteria">A valid condition to update table.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Function Update(x_noticelettertemplate As x_NoticeLetterTemplate, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sb As New StringBuilder()
            ' Only properties that are not Nothing take part in the update. If none is set, no
            ' statement is sent and 0 is returned.
            If x_noticelettertemplate.LetterTemplateName IsNot Nothing Then
                ' A comma goes in only when a column has already been written. For example, if
                ' only LetterFormat and LastModifiedOn are set, the list is "LetterFormat =
                ' @LetterFormat, LastModifiedOn = @LastModifiedOn".
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("LetterTemplateName = {0}", db.BuildParameterName("LetterTemplateName"))
            End If

            If x_noticelettertemplate.LetterFormat IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("LetterFormat = {0}", db.BuildParameterName("LetterFormat"))
            End If

            If x_noticelettertemplate.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_noticelettertemplate.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_noticelettertemplate.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_noticelettertemplate.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sb.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' With no criteria the row is chosen by primary key. The parameter for it is added
                ' further down under the same test, so both tests must stay in step.
                sb.AppendFormat("  where  NoticeLetterTemplateId = {0}", db.BuildParameterName("NoticeLetterTemplateId"))
            Else
                ' The criteria text goes into the statement verbatim as the whole condition and
                ' can match many rows. No key parameter is added in this case.
                sb.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix goes in only after the set list is built. The comma
            ' checks above depend on sb being empty until the first assigned column is appended.
            sb.Insert(0, "update x_NoticeLetterTemplate set ")

            'backward comp, if an explicit transaction object is not passed
            'then create connection by itself
            cmd = db.GetSqlStringCommand(sb.ToString())
            ' The string columns have no NULL marker. Nothing skips the column, so this method
            ' cannot set LetterTemplateName or LetterFormat back to NULL. An empty string is
            ' written as an empty string.
            If x_noticelettertemplate.LetterTemplateName IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("LetterTemplateName"), DbType.String, x_noticelettertemplate.LetterTemplateName)
            End If
            If x_noticelettertemplate.LetterFormat IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("LetterFormat"), DbType.String, x_noticelettertemplate.LetterFormat)
            End If
            If x_noticelettertemplate.CreatedBy IsNot Nothing Then
                ' Int32.MinValue is the marker for "write NULL" here, because Nothing already
                ' means "leave this column unchanged". Any other value is written as given.
                If x_noticelettertemplate.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_noticelettertemplate.CreatedBy)
                End If
            End If
            If x_noticelettertemplate.CreatedOn IsNot Nothing Then
                ' DateTime.MinValue works the same way for dates: it writes NULL, and Nothing
                ' leaves the column untouched.
                If x_noticelettertemplate.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_noticelettertemplate.CreatedOn)
                End If
            End If
            If x_noticelettertemplate.LastModifiedBy IsNot Nothing Then
                If x_noticelettertemplate.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_noticelettertemplate.LastModifiedBy)
                End If
            End If
            If x_noticelettertemplate.LastModifiedOn IsNot Nothing Then
                If x_noticelettertemplate.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_noticelettertemplate.LastModifiedOn)
                End If
            End If

            ' This must mirror the where clause choice above. Adding this parameter when criteria
            ' text is used, or leaving it out when it is not, makes the parameter list disagree
            ' with the statement.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("NoticeLetterTemplateId"), DbType.Int32, x_noticelettertemplate.NoticeLetterTemplateId)
            End If

            Dim returnValue As Integer
            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows affected, so 0 means nothing
                    ' matched.
                    returnValue = db.ExecuteNonQuery(cmd)
                Else
                    returnValue = db.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                'backward comp, close connection if it was not transactional
                If transaction Is Nothing Then
                    If Not cmd.Connection Is Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return returnValue
        End Function
#End Region


#Region "Delete methods"
        ''' <summary>
        ''' Deletes a record from the x_NoticeLetterTemplate table by its primary key.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        Public Shared Function Delete(x_noticelettertemplate As x_NoticeLetterTemplate) As Integer
            ' Deleting by key reads NoticeLetterTemplateId from the object, so the object must not
            ' be Nothing on this path.
            Return Delete(x_noticelettertemplate, Nothing, Nothing, String.Empty)
        End Function
        ''' <summary>
        ''' Deletes a record from the x_NoticeLetterTemplate table by its primary key.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Delete(x_noticelettertemplate As x_NoticeLetterTemplate, transaction As DbTransaction) As Integer
            Return Delete(x_noticelettertemplate, Nothing, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Deletes a record from the x_NoticeLetterTemplate table by its primary key.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Function Delete(x_noticelettertemplate As x_NoticeLetterTemplate, transaction As DbTransaction, connectionStringName As String) As Integer
            Return Delete(x_noticelettertemplate, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' Deletes records from the x_NoticeLetterTemplate table by a condition.
        ''' </summary>
        ''' <param name="criteria">A valid condition to filter records.</param>
        Public Shared Function Delete(criteria As String) As Integer
            ' No object is passed, so criteria must be non-empty. An empty criteria falls through
            ' to the by-key path, which needs the object.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function
        ''' <summary>
        ''' Deletes records from the x_NoticeLetterTemplate table by a condition.
        ''' </summary>
        ''' <param name="criteria">A valid condition to filter records.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
        ''' <summary>
        ''' Deletes records from the x_NoticeLetterTemplate table by a condition.
        ''' </summary>
        ''' <param name="criteria">A valid condition to filter records.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Deletes records from the x_NoticeLetterTemplate table by primary key or by a condition.
        ''' </summary>
        ''' <param name="x_noticelettertemplate">A valid instance of x_NoticeLetterTemplate.</param>
        ''' <param name="criteria">A valid condition to filter records.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Function Delete(ByVal x_noticelettertemplate As x_NoticeLetterTemplate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sb As New StringBuilder()
            sb.AppendFormat("delete from x_NoticeLetterTemplate")

            ' As in Update, the key parameter is added below only when no criteria text is given.
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat(" where NoticeLetterTemplateId =  {0}", db.BuildParameterName("NoticeLetterTemplateId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If

            'backward comp, if an explicit transaction object is not passed
            'then create connection by itself
            cmd = db.GetSqlStringCommand(sb.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("NoticeLetterTemplateId"), DbType.Int32, x_noticelettertemplate.NoticeLetterTemplateId)
            End If

            Dim returnValue As Integer
            Try
                If transaction Is Nothing Then
                    ' The return value is the number of rows deleted, and 0 when nothing matched.
                    returnValue = db.ExecuteNonQuery(cmd)
                Else
                    returnValue = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                'backward comp, close connection if it was not transactional
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return returnValue
        End Function
#End Region


#Region "Retrieve methods"

        ''' <summary>
        ''' Retrieves records from the x_NoticeLetterTemplate table by using optional parameters.
        ''' </summary>
        ''' <param name="criteria">A valid condition to filter records.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_NoticeLetterTemplate)
            ' Columns are read by name in BuildList, so the order of columns from select * does
            ' not matter. All seven columns must still exist.
            Dim SqlQuery As String = "select * from x_NoticeLetterTemplate"
            ' incase user sends Where clause we will add it to the query
            If Not String.IsNullOrEmpty(criteria) Then
                ' The criteria text becomes everything after "where". For example, "LetterFormat =
                ' 'PDF'" gives "select * from x_NoticeLetterTemplate where LetterFormat = 'PDF'".
                SqlQuery = SqlQuery & " where " & criteria
            End If

            Dim dbase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As IDataReader = Nothing
            Try
                reader = dbase.ExecuteReader(System.Data.CommandType.Text, SqlQuery)
                ' BuildList reads every row before returning, so it is fine that the Finally block
                ' closes the reader after the Return.
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If reader IsNot Nothing Then
                    If Not reader.IsClosed Then
                        reader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves all records from the x_NoticeLetterTemplate table.
        ''' </summary>
        ''' <returns>Generic List of x_NoticeLetterTemplate objects.</returns>
        Public Shared Function Retrieve() As List(Of x_NoticeLetterTemplate)
            'optional parameter connectionStringName is passed as String.Empty
            'This essentially means that the default connection string name
            'from ConfigManager should be used.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves records from the x_NoticeLetterTemplate table by using optional parameters.
        ''' </summary>
        ''' <param name="criteria">A valid condition to filter records.</param>
        ''' <returns>Generic List of x_NoticeLetterTemplate objects.</returns>
        Public Shared Function Retrieve(criteria As String) As List(Of x_NoticeLetterTemplate)
            'optional parameter connectionStringName is passed as String.Empty
            'This essentially means that the default connection string name
            'from ConfigManager should be used.
            Return Retrieve(criteria, String.Empty)
        End Function

#Region "Retrieve by keys"
        ''' <summary>
        ''' Retrieve records from the x_NoticeLetterTemplate table by NoticeLetterTemplate key.
        ''' </summary>
        ''' <param name="noticelettertemplateid">A valid value for field NoticeLetterTemplateId to filter records.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        Public Shared Function RetrieveByKey(ByVal noticelettertemplateid As Integer, ByVal connectionStringName As String) As x_NoticeLetterTemplate
            ' The integer key is formatted into criteria text. For example, 42 becomes
            ' "NoticeLetterTemplateId = 42".
            Dim x_noticelettertemplates As List(Of x_NoticeLetterTemplate) = Retrieve(String.Format("NoticeLetterTemplateId = {0}", noticelettertemplateid), connectionStringName)
            ' No match returns Nothing rather than raising an error. If several rows match, only
            ' the first one read is returned.
            If x_noticelettertemplates.Count = 0 Then
                Return Nothing
            End If

            Return x_noticelettertemplates(0)
        End Function
        ''' <summary>
        ''' Retrieve records from the x_NoticeLetterTemplate table by NoticeLetterTemplate key.
        ''' </summary>
        ''' <param name="noticelettertemplateid">A valid value for field NoticeLetterTemplateId to filter records.</param>
        ''' <returns>x_NoticeLetterTemplate object.</returns>
        Public Shared Function RetrieveByKey(ByVal noticelettertemplateid As Integer) As x_NoticeLetterTemplate
            'optional parameter connectionStringName is passed as String.Empty
            'This essentially means that the default connection string name
            'from ConfigManager should be used.
            Return RetrieveByKey(noticelettertemplateid, String.Empty)
        End Function

#End Region


        ''' <summary>
        ''' Builds collection of x_NoticeLetterTemplate objects from an IDataReader.
        ''' </summary>
        ''' <param name="dataReader">A valid instance of IDataReader.</param>
        ''' <returns>Generic List of x_NoticeLetterTemplate objects.</returns>
        Private Shared Function BuildList(dataReader As IDataReader) As List(Of x_NoticeLetterTemplate)
            Dim x_noticelettertemplateList As New List(Of x_NoticeLetterTemplate)()
            Dim template As x_NoticeLetterTemplate
            While dataReader.Read()
                template = New x_NoticeLetterTemplate()

                ' Columns that hold NULL are skipped, so those properties keep whatever a new
                ' x_NoticeLetterTemplate starts with.
                If Not IsDBNull(dataReader("NoticeLetterTemplateId")) Then
                    template.NoticeLetterTemplateId = CInt(dataReader("NoticeLetterTemplateId"))
                End If
                If Not IsDBNull(dataReader("LetterTemplateName")) Then
                    template.LetterTemplateName = CStr(dataReader("LetterTemplateName"))
                End If
                If Not IsDBNull(dataReader("LetterFormat")) Then
                    template.LetterFormat = CStr(dataReader("LetterFormat"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    ' CInt and CDate fail if the column holds a value that cannot convert. The
                    ' table's types are expected to be int and datetime.
                    template.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    template.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    template.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    template.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                x_noticelettertemplateList.Add(template)
            End While
            Return x_noticelettertemplateList
        End Function

#End Region


#Region "Transforming methods"

        ''' <summary>
        ''' Creates a generic List of x_NoticeLetterTemplate objects from a DataTable.
        ''' </summary>
        ''' <param name="dt">A valid instance of Datatable.</param>
        ''' <returns>Generic List of x_NoticeLetterTemplate objects.</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_NoticeLetterTemplate)
            ' An empty table returns Nothing, not an empty list, so callers must check for Nothing
            ' before using the result.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim dr As DataRow
            Dim x_noticelettertemplateList As New List(Of x_NoticeLetterTemplate)()
            Dim template As New x_NoticeLetterTemplate()
            ' The property list is read once and reused for every row. Each public property of
            ' x_NoticeLetterTemplate must exist as a column in dt, or dr(info.Name) throws.
            Dim element As System.Reflection.PropertyInfo() = (template.[GetType]().GetProperties())
            For Each dr In dt.Rows
                template = New x_NoticeLetterTemplate()

                For Each info As System.Reflection.PropertyInfo In element
                    ' DBNull becomes Nothing. Other values are assigned as they are, so each
                    ' column's type must be assignable to its property, for example Int32 to an
                    ' Integer or nullable Integer property.
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(template, Nothing, Nothing)
                    Else
                        info.SetValue(template, dr(info.Name), Nothing)
                    End If
                Next
                x_noticelettertemplateList.Add(template)
            Next
            template = Nothing
            element = Nothing
            Return x_noticelettertemplateList
        End Function
        ''' <summary>
        ''' Creates a DataTable from a generic List of x_NoticeLetterTemplate objects.
        ''' </summary>
        ''' <param name="x_noticelettertemplateList">Generic list of x_NoticeLetterTemplate objects</param>
        ''' <returns>DataTable created from the generic List of x_NoticeLetterTemplate objects.</returns>
        Public Shared Function ToDataTable(x_noticelettertemplateList As List(Of x_NoticeLetterTemplate)) As DataTable
            ' An empty list returns Nothing, not an empty table. The list itself must not be
            ' Nothing.
            If x_noticelettertemplateList.Count = 0 Then
                Return Nothing
            End If
            Dim dr As DataRow
            ' The columns come from the first element's runtime type. Every element is read with
            ' those same properties.
            Dim element As System.Reflection.PropertyInfo() = (x_noticelettertemplateList(0)).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim i As Integer = 0
            While i < element.Length
                Dim info As System.Reflection.PropertyInfo = element(i)

                ' DataColumn does not accept Nullable types, so a generic property type is
                ' replaced by its type argument. For example, "System.Nullable`1[System.Int32]" is
                ' cut from "[" to "[System.Int32]", then the brackets are stripped, leaving
                ' "System.Int32".
                If info.PropertyType.IsGenericType Then
                    ' Type.GetType is called with throwOnError False and ignoreCase True. A name
                    ' it cannot resolve yields Nothing instead of an exception.
                    dt.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic types such as String are used directly as the column type.
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
                i += 1
            End While
            i = 0
            While i < x_noticelettertemplateList.Count
                Dim template As x_NoticeLetterTemplate = x_noticelettertemplateList(i)
                dr = dt.NewRow()

                For Each info As System.Reflection.PropertyInfo In element
                    ' A property that is Nothing becomes DBNull, the value DataRow uses for an
                    ' empty cell.
                    If info.GetValue(template, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(template, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i in the table matches element i in the
                ' list.
                dt.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            element = Nothing
            Return dt
        End Function
#End Region
    End Class
End Namespace
