Imports System.Text 
Imports System.Reflection 
Imports System.Data.Common 
Imports Microsoft.Practices.EnterpriseLibrary.Data 

Namespace DataAccessLayer
''' <summary>
''' Represents the DAL for hd_MailRequestDetail objects.
''' </summary>
Public Class hd_MailRequestDetailDalc

#Region " Insert "
    ''' <summary>
    ''' Inserts a <see cref="Model.hd_MailRequestDetail"/> object in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to insert.</param>
    Public Shared Sub Insert(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail)
        ' A literal passed ByRef receives the new id in a temporary, so this overload and the
        ' others passing 0 discard the generated key.
        Insert(hd_mailrequestdetail, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts a <see cref="Model.hd_MailRequestDetail"/> object in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail"> The <see cref="Model.hd_MailRequestDetail"/> object to insert.</param>
    ''' <param name="connectionStringName">The connectionstring to use</param>
    Public Shared Sub Insert(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal connectionStringName As String)
        Insert(hd_mailrequestdetail, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Inserts a <see cref="Model.hd_MailRequestDetail"/> object in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to insert.</param>
    ''' <param name="MailRequestDetailId">Returns the value of the primary key if an autonumber field</param>
    Public Shared Sub Insert(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByRef MailRequestDetailId As Integer)
        ' The caller's variable is passed on ByRef, so the generated key reaches the caller.
        Insert(hd_mailrequestdetail, Nothing, String.Empty, MailRequestDetailId)
    End Sub

    ''' <summary>
    ''' Inserts a <see cref="Model.hd_MailRequestDetail"/> object in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail"> The <see cref="Model.hd_MailRequestDetail"/> object to insert.</param>
    ''' <param name="connectionStringName">The connectionstring to use</param>
    ''' <param name="MailRequestDetailId">Returns the value of the primary key if an autonumber field</param>
    Public Shared Sub Insert(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal connectionStringName As String, ByRef MailRequestDetailId As Integer)
        Insert(hd_mailrequestdetail, Nothing, connectionStringName, MailRequestDetailId)
    End Sub

    ''' <summary>
    ''' Inserts a <see cref="Model.hd_MailRequestDetail"/> object in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail"> The <see cref="Model.hd_MailRequestDetail"/> object to insert.</param>
    ''' <param name="transaction">The transaction to use</param>
    ''' <param name="MailRequestDetailId">Returns the value of the primary key if an autonumber field</param>
    Public Shared Sub Insert(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal transaction As DbTransaction, ByRef MailRequestDetailId As Integer)
        Insert(hd_mailrequestdetail, transaction, String.Empty, MailRequestDetailId)
    End Sub


    ''' <summary>
    ''' Inserts a <see cref="Model.hd_MailRequestDetail"/> object in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to insert.</param>
    ''' <param name="transaction">The transaction to use</param>
    ''' <param name="ConnectionStringName">The connectionstring to use</param>
    Public Shared Sub Insert(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(hd_mailrequestdetail, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Inserts a <see cref="Model.hd_MailRequestDetail"/> object in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to insert.</param>
    ''' <param name="transaction">The transaction to use</param>
    Public Shared Sub Insert(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal transaction As DbTransaction)
        Insert(hd_mailrequestdetail, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts a <see cref="Model.hd_MailRequestDetail"/> object in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail"> The <see cref="Model.hd_MailRequestDetail"/> object to insert.</param>
    ''' <param name="transaction">The transaction to use</param>
    ''' <param name="connectionStringName">the connection to use</param>
    ''' <param name="MailRequestDetailId">Returns the value of the primary key if an autonumber field</param>
    Public Shared Sub Insert(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MailRequestDetailId As Integer)
        Dim db As Database

        ' An empty or Nothing name falls back to the default connection name from ConfigManager.
        ' Every method here picks the database this way.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim insertSql As StringBuilder = New StringBuilder()

        insertSql.Append("insert into hd_MailRequestDetail(")

        ' MailRequestDetailId is left out because the database generates it as the identity.
        insertSql.Append("[MailRequestId], [Param], [Value]")

        insertSql.Append(") values( ")
        insertSql.AppendFormat("{0}", db.BuildParameterName("MailRequestId"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("Param"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("Value"))

        insertSql.Append(")")
        ' This runs in the same batch as the insert. scope_identity returns the identity made in
        ' this scope, so identities created by triggers on other tables do not replace it.
        insertSql.Append(" select scope_identity()")

        command = db.GetSqlStringCommand(insertSql.ToString())

        Dim paramValue As Object

        ' Nothing must become DBNull.Value, because a parameter whose value is Nothing is treated
        ' as not supplied rather than as SQL NULL.
        If hd_mailrequestdetail.MailRequestId IsNot Nothing Then
            paramValue = hd_mailrequestdetail.MailRequestId
        Else
            paramValue = DBNull.Value
        End If
        ' Parameter names come from BuildParameterName, so they match the placeholders written
        ' into the SQL above.
        db.AddInParameter(command, db.BuildParameterName("MailRequestId"), DbType.Int32, paramValue)

        If hd_mailrequestdetail.Param IsNot Nothing Then
            paramValue = hd_mailrequestdetail.Param
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Param"), DbType.String, paramValue)

        If hd_mailrequestdetail.Value IsNot Nothing Then
            paramValue = hd_mailrequestdetail.Value
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Value"), DbType.String, paramValue)

        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns the scope_identity value as a decimal Object. Assigning it
                ' to the Integer relies on implicit conversion, which needs Option Strict Off.
                MailRequestDetailId = db.ExecuteScalar(command)
            Else
                MailRequestDetailId = db.ExecuteScalar(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Under a caller's transaction the connection belongs to that transaction and must
            ' stay open until the caller commits or rolls back. Only without a transaction is an
            ' open connection closed here.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
                If command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region

#Region " Update "
    ''' <summary>
    ''' Updates a record in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to update</param> 
    Public Shared Function Update(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail) As Integer
        ' Passing Nothing as criteria makes the update key-based, so MailRequestDetailId must be
        ' set.
        Return Update(hd_mailrequestdetail, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to update.</param>
    ''' <param name="transaction">The transaction to use</param>
    Public Shared Function Update(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal transaction As DbTransaction) As Integer
        Return Update(hd_mailrequestdetail, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to update.</param>
    ''' <param name="transaction">The transaction to use</param>
    ''' <param name="connectionStringName">The connectionstring to use</param>
    Public Shared Function Update(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(hd_mailrequestdetail, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to update.</param>
    ''' <param name="criteria">Criteria to use to update hd_MailRequestDetail objects.</param>
    Public Shared Function Update(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal criteria As String) As Integer
        Return Update(hd_mailrequestdetail, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to update.</param>
    ''' <param name="criteria">Criteria to use to update hd_MailRequestDetail objects.</param>
    ''' <param name="connectionStringName">The connectionstring to use</param>
    Public Shared Function Update(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(hd_mailrequestdetail, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to update.</param>
    ''' <param name="criteria">Criteria to use to update hd_MailRequestDetail objects.</param>
    ''' <param name="transaction">The transaction to use</param>
    Public Shared Function Update(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(hd_mailrequestdetail, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to update.</param>
    ''' <param name="criteria">Criteria to use to update hd_MailRequestDetail objects.</param>
    ''' <param name="transaction">The transaction to use</param>
    ''' <param name="connectionStringName">The connectionstring to use</param>
    Public Shared Function Update(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim updateSql As StringBuilder = New StringBuilder()

        ' Only non-Nothing properties enter the SET list, so Nothing leaves a column unchanged and
        ' Update cannot write NULL to Param or Value. A comma is added only once the list is
        ' non-empty.
        If hd_mailrequestdetail.MailRequestId IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If
            updateSql.AppendFormat("MailRequestId = {0}", db.BuildParameterName("MailRequestId"))
        End If

        If hd_mailrequestdetail.Param IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If
            updateSql.AppendFormat("Param = {0}", db.BuildParameterName("Param"))
        End If

        If hd_mailrequestdetail.Value IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If
            updateSql.AppendFormat("Value = {0}", db.BuildParameterName("Value"))
        End If

        If updateSql.Length = 0 Then
            Return 0
        End If

        ' Empty criteria updates the single row keyed by MailRequestDetailId. Otherwise criteria
        ' is appended verbatim as SQL and the key is ignored, so every matching row gets the same
        ' values.
        If String.IsNullOrEmpty(criteria) Then
            updateSql.AppendFormat("  where  MailRequestDetailId = {0}", db.BuildParameterName("MailRequestDetailId"))
        Else
            updateSql.AppendFormat(" where {0}", criteria)
        End If

        ' The statement head is prefixed last so that the emptiness checks above see only the SET
        ' list.
        updateSql.Insert(0, "update hd_MailRequestDetail set ")
        command = db.GetSqlStringCommand(updateSql.ToString())

        ' Parameters are added under the same conditions that added each column to the SET list,
        ' so both blocks must change together.
        If hd_mailrequestdetail.MailRequestId IsNot Nothing Then
            ' Integer.MinValue is the sentinel for writing NULL, since Nothing already means
            ' "leave unchanged".
            If (hd_mailrequestdetail.MailRequestId = Integer.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("MailRequestId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("MailRequestId"), DbType.Int32, hd_mailrequestdetail.MailRequestId)
            End If
        End If
        If hd_mailrequestdetail.Param IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("Param"), DbType.String, hd_mailrequestdetail.Param)
        End If
        If hd_mailrequestdetail.Value IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("Value"), DbType.String, hd_mailrequestdetail.Value)
        End If

        ' The key parameter exists only when the key-based WHERE clause was written.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("MailRequestDetailId"), DbType.Int32, hd_mailrequestdetail.MailRequestDetailId)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the number of rows affected, which is zero when no row matches.
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
                If command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region " Delete "
    ''' <summary>
    ''' Deletes a record from the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to delete</param>
    Public Shared Function Delete(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail) As Integer
        Return Delete(hd_mailrequestdetail, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to delete</param>
    ''' <param name="transaction">The transaction to use</param>
    Public Shared Function Delete(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal transaction As DbTransaction) As Integer
        Return Delete(hd_mailrequestdetail, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to delete</param>
    ''' <param name="transaction">The transaction to use</param>
    ''' <param name="connectionStringName">The connectionstring to use</param>
    Public Shared Function Delete(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(hd_mailrequestdetail, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a record from the database. 
    ''' </summary>
    ''' <param name="criteria">Criteria to use to delete hd_MailRequestDetail objects.</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' With criteria empty or Nothing, the call falls to the key path with no object, so these
        ' criteria-only overloads need non-empty criteria.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the database. 
    ''' </summary>
    ''' <param name="criteria">Criteria to use to delete hd_MailRequestDetail objects.</param>
    ''' <param name="connectionStringName">The connectionstring to use</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a record from the database. 
    ''' </summary>
    ''' <param name="criteria">Criteria to use to delete hd_MailRequestDetail objects.</param>
    ''' <param name="transaction">The transaction to use</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the database. 
    ''' </summary>
    ''' <param name="hd_mailrequestdetail">The <see cref="Model.hd_MailRequestDetail"/> object to delete</param>
    ''' <param name="criteria">Criteria to use to delete hd_MailRequestDetail objects.</param>
    ''' <param name="transaction">The transaction to use</param>
    ''' <param name="connectionStringName">The connectionstring to use</param>
    Public Shared Function Delete(ByVal hd_mailrequestdetail As Model.hd_MailRequestDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim deleteSQL As StringBuilder = New StringBuilder()

        deleteSQL.AppendFormat("delete from hd_MailRequestDetail")

        ' Empty criteria deletes by the object's key, so the object must not be Nothing. Non-empty
        ' criteria is appended verbatim as SQL and the object is ignored.
        If String.IsNullOrEmpty(criteria) Then
            deleteSQL.AppendFormat(" where MailRequestDetailId =  {0}", db.BuildParameterName("MailRequestDetailId"))
        Else
            deleteSQL.AppendFormat(" where {0}", criteria)
        End If

        command = db.GetSqlStringCommand(deleteSQL.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("MailRequestDetailId"), DbType.Int32, hd_mailrequestdetail.MailRequestDetailId)
        End If


        Try
            If transaction Is Nothing Then
                ' Returns the number of rows deleted.
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
                If command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region " Retrieval "
    ''' <summary>
    ''' Retrieves a list of <see cref="Model.hd_MailRequestDetail"/> objects.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.hd_MailRequestDetail)
        Dim db As Database
        Dim sql As String
        Dim dataReader As DbDataReader

        ' BuildList reads columns by name, so column order in select * does not matter, but all
        ' four column names must exist.
        sql = "select * from hd_MailRequestDetail"
        ' criteria is raw SQL placed after where. Empty criteria returns every row.
        If Not String.IsNullOrEmpty(criteria) Then
            sql &= " where " & criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        dataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            ' The list is fully built before Finally closes the reader, so no open reader leaves
            ' this method.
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
    ''' Retrieves a list of <see cref="Model.hd_MailRequestDetail"/> objects.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Model.hd_MailRequestDetail)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a list of <see cref="Model.hd_MailRequestDetail"/> objects.
    ''' </summary>
    ''' <param name="criteria">Criteria to use to retrieve <see cref="Model.hd_MailRequestDetail"/> objects.</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.hd_MailRequestDetail)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a <see cref="Model.hd_MailRequestDetail"/> object by its key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal mailrequestdetailid As Integer, ByVal connectionStringName As String) As Model.hd_MailRequestDetail
        Dim hd_mailrequestdetailList As List(Of Model.hd_MailRequestDetail)

        ' The integer is formatted into the criteria text. Since it is the identity key, at most
        ' one row is expected, and Nothing is returned when none matches.
        hd_mailrequestdetailList = Retrieve(String.Format("MailRequestDetailId = {0}", mailrequestdetailid), connectionStringName)

        If hd_mailrequestdetailList.Count = 0 Then
            Return Nothing
        Else
            Return hd_mailrequestdetailList(0)
        End If
    End Function

    ''' <summary>
    ''' Retrieves a <see cref="Model.hd_MailRequestDetail"/> object by its key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal mailrequestdetailid As Integer) As Model.hd_MailRequestDetail
        Return RetrieveByKey(mailrequestdetailid, String.Empty)
    End Function

    ''' <summary>
    ''' Builds hd_MailRequestDetail objects.
    ''' </summary>    
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Model.hd_MailRequestDetail)
        Dim hd_mailrequestdetailList As New List(Of Model.hd_MailRequestDetail)
        Dim mailrequestdetail As Model.hd_MailRequestDetail
        While dataReader.Read()
            mailrequestdetail = New Model.hd_MailRequestDetail()
            ' DBNull leaves the property at Nothing. Other values are assigned from Object by
            ' implicit conversion.
            If Not IsDBNull(dataReader("MailRequestDetailId")) Then
                mailrequestdetail.MailRequestDetailId = dataReader("MailRequestDetailId")
            End If
            If Not IsDBNull(dataReader("MailRequestId")) Then
                mailrequestdetail.MailRequestId = dataReader("MailRequestId")
            End If
            If Not IsDBNull(dataReader("Param")) Then
                mailrequestdetail.Param = dataReader("Param")
            End If
            If Not IsDBNull(dataReader("Value")) Then
                mailrequestdetail.Value = dataReader("Value")
            End If
            hd_mailrequestdetailList.Add(mailrequestdetail)
        End While
        Return hd_mailrequestdetailList
    End Function
#End Region

#Region " ToList "
    ''' <summary>
    ''' Returns a list of <see cref="Model.hd_MailRequestDetail"/> objects.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.hd_MailRequestDetail)
        Dim hd_mailrequestdetailList As List(Of Model.hd_MailRequestDetail)
        Dim detail As Model.hd_MailRequestDetail
        Dim row As DataRow
        Dim i As Integer
        Dim properties() As PropertyInfo

        ' An empty table returns Nothing, not an empty list, so callers must check for it.
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            hd_mailrequestdetailList = New List(Of Model.hd_MailRequestDetail)
            detail = New Model.hd_MailRequestDetail()
            ' Properties are read once and reused for every row.
            properties = detail.GetType().GetProperties()

            For i = 0 To dt.Rows.Count - 1 Step 1
                row = dt.Rows(i)
                detail = New Model.hd_MailRequestDetail()

                For Each prop As PropertyInfo In properties
                    ' Every public property needs a column of the same name in dt, or the row
                    ' indexer throws. Values are set without conversion, so the two Id columns
                    ' must hold Int32 and the others String.
                    If row(prop.Name) Is DBNull.Value Then
                        prop.SetValue(detail, Nothing, Nothing)
                    Else
                        prop.SetValue(detail, row(prop.Name), Nothing)
                    End If
                Next

                hd_mailrequestdetailList.Add(detail)
            Next

            detail = Nothing
            properties = Nothing

            Return hd_mailrequestdetailList
        End If
    End Function
#End Region

#Region " ToDataTable "
    ''' <summary>
    ''' Creates a <see cref="DataTable"/> from a list of <see cref="Model.hd_MailRequestDetail"/> objects.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal hd_mailrequestdetailList As List(Of Model.hd_MailRequestDetail)) As DataTable
        Dim dt As DataTable
        Dim drow As DataRow
        Dim detail As Model.hd_MailRequestDetail
        Dim i As Integer
        Dim properties() As PropertyInfo

        ' An empty list returns Nothing, not an empty table.
        If hd_mailrequestdetailList.Count = 0 Then
            Return Nothing
        Else
            ' Columns come from the first element's runtime type and are applied to every element.
            properties = hd_mailrequestdetailList(0).GetType().GetProperties()
            dt = New DataTable()

            For i = 0 To properties.Length - 1 Step 1
                Dim prop As PropertyInfo = properties(i)
                ' DataColumn does not accept Nullable types, so the underlying type name is cut
                ' out of the type's string form. For example, "System.Nullable`1[System.Int32]"
                ' becomes "System.Int32", giving an Int32 column that allows DBNull.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next

            For i = 0 To hd_mailrequestdetailList.Count - 1 Step 1
                detail = hd_mailrequestdetailList(i)
                drow = dt.NewRow()

                For Each prop As PropertyInfo In properties
                    ' Nothing is written as DBNull.Value, matching how ToListOfObjects maps DBNull
                    ' back to Nothing.
                    If prop.GetValue(detail, Nothing) Is Nothing Then
                        drow(prop.Name) = DBNull.Value
                    Else
                        drow(prop.Name) = prop.GetValue(detail, Nothing)
                    End If
                Next

                dt.Rows.Add(drow)
            Next

            drow = Nothing
            properties = Nothing

            Return dt
        End If
    End Function
#End Region

End Class
End Namespace
