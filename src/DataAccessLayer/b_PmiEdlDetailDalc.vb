Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Holds only Shared methods for inserting, updating, deleting and reading rows of the
''' b_PmiEdlDetail table. Each public overload fills in defaults and passes them to the one
''' full-parameter version of its operation. An empty or Nothing connection name always falls back
''' to ConfigManager.ConnectionStringName.
''' </summary>
Public Class b_PmiEdlDetailDalc

    ''' <summary>
    ''' Passes a literal 0 as the id argument, so the identity returned by the insert is thrown
    ''' away. Use an overload that takes a ByRef PmiEdlDetailId to receive the new key.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_pmiedldetail As b_PmiEdlDetail)
        Insert(b_pmiedldetail, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal connectionStringName As String)
        Insert(b_pmiedldetail, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' The caller's variable is passed ByRef through to the full overload, so it ends up holding
    ''' the new identity value.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_pmiedldetail As b_PmiEdlDetail, ByRef PmiEdlDetailId As Integer)
        Insert(b_pmiedldetail, Nothing, String.Empty, PmiEdlDetailId)
    End Sub

    Public Shared Sub Insert(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal connectionStringName As String, ByRef PmiEdlDetailId As Integer)
        Insert(b_pmiedldetail, Nothing, connectionStringName, PmiEdlDetailId)
    End Sub

    ''' <summary>
    ''' Runs the insert inside the caller's transaction, and the caller's variable still receives
    ''' the new identity.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal transaction As DbTransaction, ByRef PmiEdlDetailId As Integer)
        Insert(b_pmiedldetail, transaction, String.Empty, PmiEdlDetailId)
    End Sub
    Public Shared Sub Insert(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(b_pmiedldetail, transaction, connectionStringName, 0)
    End Sub
    Public Shared Sub Insert(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal transaction As DbTransaction)
        Insert(b_pmiedldetail, transaction, String.Empty, 0)
    End Sub
    ''' <summary>
    ''' Writes all seven data columns in one INSERT and reads back the generated key. PmiEdlDetailId
    ''' is never sent, so the database must generate it. Unset values are stored as NULL rather than
    ''' being left out of the statement.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PmiEdlDetailId As Integer)
        Dim db As Database

        ' The same connection-name fallback is used by Update, Delete and Retrieve. Without it, an
        ' empty name would be passed straight to the factory.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        ' The column list and the placeholder list must stay in the same order. A new column needs
        ' a matching entry in both lists and one more AddInParameter call below.
        sqlCommand.Append("insert into b_PmiEdlDetail(")
        sqlCommand.Append("[ClientId], [ClientType], [Code], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ClientId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ClientType"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Code"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Sent in the same batch, so scope_identity returns the key created by this INSERT.
        ' ExecuteScalar then returns that key instead of a row count.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        Dim valueclientid As Object
        ' A nullable with no value is sent as DBNull.Value, so the column is stored as NULL rather
        ' than failing as a missing parameter value.
        If b_pmiedldetail.ClientId.HasValue Then
            valueclientid = b_pmiedldetail.ClientId
        Else
            valueclientid = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, valueclientid)

        Dim valueclienttype As Object
        If b_pmiedldetail.ClientType.HasValue Then
            valueclienttype = b_pmiedldetail.ClientType
        Else
            valueclienttype = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ClientType"), DbType.Int32, valueclienttype)

        Dim valuecode As Object
        ' Only Nothing becomes NULL. An empty string is stored as an empty string.
        If b_pmiedldetail.Code IsNot Nothing Then
            valuecode = b_pmiedldetail.Code
        Else
            valuecode = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, valuecode)

        Dim valuecreatedby As Object
        If b_pmiedldetail.CreatedBy.HasValue Then
            valuecreatedby = b_pmiedldetail.CreatedBy
        Else
            valuecreatedby = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, valuecreatedby)

        Dim valuecreatedon As Object
        ' DateTime.MinValue counts the same as an unset date, so both are written as NULL.
        If b_pmiedldetail.CreatedOn.HasValue AndAlso b_pmiedldetail.CreatedOn.Value <> DateTime.MinValue Then
            valuecreatedon = b_pmiedldetail.CreatedOn
        Else
            valuecreatedon = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, valuecreatedon)

        Dim valuelastmodifiedby As Object
        If b_pmiedldetail.LastModifiedBy.HasValue Then
            valuelastmodifiedby = b_pmiedldetail.LastModifiedBy
        Else
            valuelastmodifiedby = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, valuelastmodifiedby)

        Dim valuelastmodifiedon As Object
        If b_pmiedldetail.LastModifiedOn.HasValue AndAlso b_pmiedldetail.LastModifiedOn.Value <> DateTime.MinValue Then
            valuelastmodifiedon = b_pmiedldetail.LastModifiedOn
        Else
            valuelastmodifiedon = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, valuelastmodifiedon)

        Try
            If transaction Is Nothing Then
                ' scope_identity comes back as a numeric object, and CInt turns it into the
                ' Integer written to the ByRef argument.
                PmiEdlDetailId = CInt(db.ExecuteScalar(dbCommand))
            Else
                PmiEdlDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
            Return
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a command that ran without a transaction has its open connection closed here. A
            ' transaction's connection belongs to the caller and must stay open so later commands
            ' and the commit can use it.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Overloads that take no criteria pass Nothing, which makes the full version match on the
    ''' entity's PmiEdlDetailId.
    ''' </summary>
    Public Shared Function Update(ByVal b_pmiedldetail As b_PmiEdlDetail) As Integer
        Return Update(b_pmiedldetail, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal transaction As DbTransaction) As Integer
        Return Update(b_pmiedldetail, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_pmiedldetail, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal criteria As String) As Integer
        Return Update(b_pmiedldetail, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_pmiedldetail, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_pmiedldetail, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a partial UPDATE that sets only the properties that hold a value, so Nothing means
    ''' "leave this column unchanged". Returns the number of rows affected. Returns 0 when there is
    ''' nothing to set.
    ''' </summary>
    Public Shared Function Update(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder
        ' Start building up the update command
        Dim dbCommand As DbCommand
        ' A comma is added only when some assignment is already in the buffer. For example,
        ' ClientId=5 and Code="A" produce "ClientId = @ClientId, Code = @Code" when the provider
        ' uses @ parameter names.
        If b_pmiedldetail.ClientId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ClientId = {0}", db.BuildParameterName("ClientId"))
        End If
        If b_pmiedldetail.ClientType.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ClientType = {0}", db.BuildParameterName("ClientType"))
        End If
        If b_pmiedldetail.Code IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If
        If b_pmiedldetail.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If b_pmiedldetail.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If b_pmiedldetail.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If b_pmiedldetail.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With no assignment there would be no valid SET clause, so 0 is returned without any call
        ' to the database.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Empty criteria limit the update to the entity's key. Otherwise the criteria select the
        ' rows, and may match many rows or none.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  PmiEdlDetailId = {0}", db.BuildParameterName("PmiEdlDetailId"))
        Else
            ' The criteria string becomes part of the SQL text exactly as given and is not a
            ' parameter.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is added only after the emptiness check above, so the Length test sees only
        ' the assignment text.
        sqlCommand.Insert(0, "update b_PmiEdlDetail set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Parameters are added under exactly the same conditions as the assignments above. Every
        ' placeholder in the text must have a matching parameter.
        If b_pmiedldetail.ClientId.HasValue Then
            ' Integer.MinValue marks a column to be set to NULL. A HasValue of False leaves the
            ' column untouched. So ClientId = Integer.MinValue gives "ClientId = NULL", while
            ' ClientId = Nothing leaves it out of the statement.
            If b_pmiedldetail.ClientId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, b_pmiedldetail.ClientId)
            End If
        End If

        If b_pmiedldetail.ClientType.HasValue Then
            If b_pmiedldetail.ClientType.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientType"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientType"), DbType.Int32, b_pmiedldetail.ClientType)
            End If
        End If

        ' Code has no marker value. Any string that is not Nothing, including an empty string, is
        ' written as given.
        If b_pmiedldetail.Code IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, b_pmiedldetail.Code)
        End If

        If b_pmiedldetail.CreatedBy.HasValue Then
            If b_pmiedldetail.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_pmiedldetail.CreatedBy)
            End If
        End If

        ' DateTime.MinValue works as the NULL marker for the date columns, just as
        ' Integer.MinValue does for the integer columns.
        If b_pmiedldetail.CreatedOn.HasValue Then
            If b_pmiedldetail.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_pmiedldetail.CreatedOn)
            End If
        End If

        If b_pmiedldetail.LastModifiedBy.HasValue Then
            If b_pmiedldetail.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_pmiedldetail.LastModifiedBy)
            End If
        End If

        If b_pmiedldetail.LastModifiedOn.HasValue Then
            If b_pmiedldetail.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_pmiedldetail.LastModifiedOn)
            End If
        End If

        ' The key parameter is added only when the WHERE clause refers to it, which happens only
        ' when criteria is empty.
        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("PmiEdlDetailId"), DbType.Int32, b_pmiedldetail.PmiEdlDetailId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the UPDATE changed.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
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
    End Function

    ''' <summary>
    ''' Overloads that take an entity delete by its PmiEdlDetailId. The criteria overloads below
    ''' pass Nothing for the entity.
    ''' </summary>
    Public Shared Function Delete(ByVal b_pmiedldetail As b_PmiEdlDetail) As Integer
        Return Delete(b_pmiedldetail, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_pmiedldetail, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_pmiedldetail, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The entity is Nothing here, so a non-empty criteria string is needed. With an empty string
    ''' the full version reads the key from Nothing.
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
    ''' Deletes either the single row matching the entity's key or every row matching the criteria,
    ''' and returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal b_pmiedldetail As b_PmiEdlDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCOmmand As New StringBuilder
        sqlCOmmand.AppendFormat("delete from b_PmiEdlDetail")

        'Adding where clause
        If String.IsNullOrEmpty(criteria) Then
            sqlCOmmand.AppendFormat(" where PmiEdlDetailId =  {0}", db.BuildParameterName("PmiEdlDetailId"))

        Else
            ' Criteria go into the statement text as given. A criteria string that matches all
            ' rows deletes all rows.
            sqlCOmmand.AppendFormat(" where {0}", criteria)
        End If
        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCOmmand.ToString())

        ' The entity is used only on this branch, so it must not be Nothing when criteria is
        ' empty.
        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("PmiEdlDetailId"), DbType.Int32, b_pmiedldetail.PmiEdlDetailId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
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
    End Function

    ''' <summary>
    ''' Reads every column of the matching rows into new entities. Empty criteria return the whole
    ''' table. The list is empty, not Nothing, when no rows match.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_PmiEdlDetail)
        Dim sqlCommand As String = "select * from b_PmiEdlDetail"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand &= " where " & criteria
        End If
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' BuildList reads the whole reader before returning, so the reader can be closed in
            ' Finally without losing data.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed on both success and failure. Its value is Nothing if
            ' ExecuteReader itself failed.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of b_PmiEdlDetail)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_PmiEdlDetail)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Formats the key into criteria text, such as "PmiEdlDetailId = 42", and returns the first row
    ''' found, or Nothing when none match.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal pmiedldetailid As Integer, ByVal connectionStringName As String) As b_PmiEdlDetail
        Dim b_pmiedldetailList As List(Of b_PmiEdlDetail) = Retrieve(String.Format("PmiEdlDetailId = {0}", pmiedldetailid), connectionStringName)
        If b_pmiedldetailList.Count = 0 Then
            Return Nothing
        End If
        Return b_pmiedldetailList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal pmiedldetailid As Integer) As b_PmiEdlDetail
        Return RetrieveByKey(pmiedldetailid, String.Empty)
    End Function

    ''' <summary>
    ''' Makes one entity per row and reads columns by name. Each of these eight names must exist in
    ''' the result of select *. A NULL column leaves its property at Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_PmiEdlDetail)
        Dim b_pmiedldetailList As New List(Of b_PmiEdlDetail)
        Dim b_pmiedldetail As b_PmiEdlDetail
        While dataReader.Read()
            b_pmiedldetail = New b_PmiEdlDetail()

            If Not IsDBNull(dataReader("PmiEdlDetailId")) Then
                ' CInt and CDate turn the provider's boxed values into the types the nullable
                ' properties expect.
                b_pmiedldetail.PmiEdlDetailId = CInt(dataReader("PmiEdlDetailId"))
            End If

            If Not IsDBNull(dataReader("ClientId")) Then
                b_pmiedldetail.ClientId = CInt(dataReader("ClientId"))
            End If

            If Not IsDBNull(dataReader("ClientType")) Then
                b_pmiedldetail.ClientType = CInt(dataReader("ClientType"))
            End If

            If Not IsDBNull(dataReader("Code")) Then
                b_pmiedldetail.Code = CStr(dataReader("Code"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_pmiedldetail.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_pmiedldetail.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_pmiedldetail.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_pmiedldetail.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            b_pmiedldetailList.Add(b_pmiedldetail)
        End While

        Return b_pmiedldetailList
    End Function

    ''' <summary>
    ''' Copies a DataTable into entities by matching each public property name to a column name.
    ''' Returns Nothing, not an empty list, for a table with no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_PmiEdlDetail)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim b_pmiedldetailList As List(Of b_PmiEdlDetail)
        Dim b_pmiedldetail As b_PmiEdlDetail
        Dim dr As DataRow
        b_pmiedldetailList = New List(Of b_PmiEdlDetail)
        b_pmiedldetail = New b_PmiEdlDetail
        ' GetProperties also returns public properties inherited from AdEntity. The table needs a
        ' column for each of them, because dr(prp.Name) throws when a column is missing.
        Dim Props As PropertyInfo() = b_pmiedldetail.GetType.GetProperties
        Dim Ctr As Integer = 0

        Do While (Ctr < dt.Rows.Count)
            dr = dt.Rows(Ctr)
            b_pmiedldetail = New b_PmiEdlDetail
            For Each prp As PropertyInfo In Props
                ' DBNull is mapped to Nothing. Any other value is assigned unchanged, so a
                ' column's type must be assignable to its property, such as Int32 into Nullable(Of
                ' Int32).
                If dr(prp.Name) Is DBNull.Value Then
                    prp.SetValue(b_pmiedldetail, Nothing, Nothing)
                Else
                    prp.SetValue(b_pmiedldetail, dr(prp.Name), Nothing)
                End If
            Next
            b_pmiedldetailList.Add(b_pmiedldetail)
            Ctr = Ctr + 1
        Loop
        b_pmiedldetail = Nothing
        Props = Nothing
        Return b_pmiedldetailList
    End Function

    ''' <summary>
    ''' Creates one column for each public property of the first item's type and one row for each
    ''' item. Returns Nothing for an empty list.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_pmiedldetailList As List(Of b_PmiEdlDetail)) As DataTable
        If (b_pmiedldetailList.Count = 0) Then
            Return Nothing
        End If
        Dim Props As PropertyInfo() = b_pmiedldetailList(0).GetType.GetProperties
        Dim dt As DataTable = New DataTable
        Dim dr As DataRow
        Dim ctr As Integer = 0
        Do While (ctr < Props.Length)
            Dim prp As PropertyInfo = Props(ctr)
            ' DataColumn cannot take a Nullable type, so the underlying type is read from the type
            ' name. "System.Nullable`1[System.Int32]" is cut at "[", the brackets are removed, and
            ' Type.GetType("System.Int32") is called with case ignored and no exception on
            ' failure.
            If (prp.PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(prp.Name, Type.GetType(prp.PropertyType.ToString.Substring(prp.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prp.Name, prp.PropertyType))
            End If
            ctr = (ctr + 1)
        Loop
        ctr = 0

        Do While (ctr < b_pmiedldetailList.Count)
            Dim b_pmiedldetail As b_PmiEdlDetail = b_pmiedldetailList(ctr)
            dr = dt.NewRow
            Dim pctr As Integer = 0

            Do While (pctr < Props.Length)
                Dim prp As PropertyInfo = Props(pctr)
                Dim objVal As Object = prp.GetValue(b_pmiedldetail, Nothing)
                ' A Nothing property value is stored as DBNull, which the column accepts because
                ' it holds the underlying type and not the nullable type.
                If (objVal Is Nothing) Then
                    dr(prp.Name) = DBNull.Value
                Else
                    dr(prp.Name) = objVal
                End If
                pctr = (pctr + 1)
            Loop
            dt.Rows.Add(dr)
            ctr = (ctr + 1)
        Loop
        dr = Nothing
        Props = Nothing
        Return dt
    End Function

End Class
End Namespace
