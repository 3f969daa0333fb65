Imports System.Text
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer

''' <summary>
''' Maps c_SecuritySurityTwo objects to and from the c_SecuritySurityTwo table through the
''' Enterprise Library Database abstraction, and converts lists of them to and from DataTables. Each
''' family of public overloads only fills in defaults (no transaction, the configured default
''' connection string name, no criteria) and forwards to one full method. That method picks the
''' database, builds SQL text whose placeholders come from BuildParameterName, binds matching
''' parameters and executes. Reads go through a text query whose reader BuildList turns into
''' objects. With a transaction the command runs on it and its connection is left to the caller;
''' without one, the command's connection is closed afterward if still open.
''' </summary>
Public Class c_SecuritySurityTwoDalc

#Region "Insert Function(s)"

    ''' <summary>
    ''' The key produced by the database is discarded here, because a literal is passed for the
    ''' by-reference id argument.
    ''' </summary>
    Public Shared Sub Insert(c_securitysuritytwo As c_SecuritySurityTwo)
        Insert(c_securitysuritytwo, Nothing, String.Empty, Nothing)
    End Sub


    Public Shared Sub Insert(c_securitysuritytwo As c_SecuritySurityTwo, connectionStringName As String)
        Insert(c_securitysuritytwo, Nothing, connectionStringName, Nothing)
    End Sub


    ''' <summary>
    ''' The new key comes back only through SecuritySurityTwoId; no Insert overload writes it into
    ''' the model object's own SecuritySurityTwoId property.
    ''' </summary>
    Public Shared Sub Insert(c_securitysuritytwo As c_SecuritySurityTwo, ByRef SecuritySurityTwoId As Int32)
        Insert(c_securitysuritytwo, Nothing, String.Empty, SecuritySurityTwoId)
    End Sub


    Public Shared Sub Insert(c_securitysuritytwo As c_SecuritySurityTwo, connectionStringName As String, ByRef SecuritySurityTwoId As Int32)
        Insert(c_securitysuritytwo, Nothing, connectionStringName, SecuritySurityTwoId)
    End Sub


    Public Shared Sub Insert(c_securitysuritytwo As c_SecuritySurityTwo, transaction As DbTransaction, ByRef SecuritySurityTwoId As Int32)
        Insert(c_securitysuritytwo, transaction, String.Empty, SecuritySurityTwoId)
    End Sub


    Public Shared Sub Insert(c_securitysuritytwo As c_SecuritySurityTwo, transaction As DbTransaction, connectionStringName As String)
        Insert(c_securitysuritytwo, transaction, connectionStringName, Nothing)
    End Sub


    Public Shared Sub Insert(c_securitysuritytwo As c_SecuritySurityTwo, transaction As DbTransaction)
        Insert(c_securitysuritytwo, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Builds a parameterized insert for the nine data columns, binds the object's values, runs it
    ''' on the given transaction or a fresh connection, and returns the generated key through the
    ''' by-reference argument.
    ''' </summary>
    Public Shared Sub Insert(c_securitysuritytwo As c_SecuritySurityTwo, transaction As DbTransaction, connectionStringName As String, ByRef SecuritySurityTwoId As Int32)
        Dim db As Database

        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so callers
        ' that pass String.Empty use the configured default database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As DbCommand
        Dim parameterValue As Object
        Dim sql As New StringBuilder


        sql.Append("insert into c_SecuritySurityTwo(")

        ' SecuritySurityTwoId is not listed, so the database assigns it and the batch reads it
        ' back below.
        sql.Append("[AccountId], [Name], [Address], [NetMean], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Remarks]")

        sql.Append(") values( ")
        ' Placeholders are built with the same BuildParameterName call later used to name the
        ' parameters, so text and parameter names always match; for a SQL Server database this
        ' yields @AccountId.
        sql.AppendFormat("{0}", db.BuildParameterName("AccountId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Name"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Address"))
        sql.AppendFormat(",{0}", db.BuildParameterName("NetMean"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        sql.Append(")")

        ' In the same batch, SQL Server's scope_identity returns the identity value generated by
        ' this insert in this scope, which ExecuteScalar picks up as the first column of the first
        ' result.
        sql.Append(" select scope_identity()")

        dbCmd = db.GetSqlStringCommand(sql.ToString())

        ' A nullable with no value is sent as DBNull so the column receives NULL; Int32.MinValue,
        ' unlike in Update, is stored as a real number here.
        If (c_securitysuritytwo.AccountId.HasValue) Then
            parameterValue = c_securitysuritytwo.AccountId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("AccountId"), DbType.Int32, parameterValue)

        ' Only Nothing becomes NULL; an empty string is stored as an empty string.
        If (Not c_securitysuritytwo.Name Is Nothing) Then
            parameterValue = c_securitysuritytwo.Name
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("Name"), DbType.String, parameterValue)

        If (Not c_securitysuritytwo.Address Is Nothing) Then
            parameterValue = c_securitysuritytwo.Address
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("Address"), DbType.String, parameterValue)

        If (c_securitysuritytwo.NetMean.HasValue) Then
            parameterValue = c_securitysuritytwo.NetMean
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("NetMean"), DbType.Decimal, parameterValue)

        If (c_securitysuritytwo.CreatedBy.HasValue) Then
            parameterValue = c_securitysuritytwo.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

        ' DateTime.MinValue is treated like no value: a CreatedOn equal to DateTime.MinValue is
        ' sent as NULL rather than as that date.
        If (c_securitysuritytwo.CreatedOn.HasValue AndAlso c_securitysuritytwo.CreatedOn.Value <> DateTime.MinValue) Then
            parameterValue = c_securitysuritytwo.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

        If (c_securitysuritytwo.LastModifiedBy.HasValue) Then
            parameterValue = c_securitysuritytwo.LastModifiedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

        If (c_securitysuritytwo.LastModifiedOn.HasValue AndAlso c_securitysuritytwo.LastModifiedOn.Value <> DateTime.MinValue) Then
            parameterValue = c_securitysuritytwo.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

        If (Not c_securitysuritytwo.Remarks Is Nothing) Then
            parameterValue = c_securitysuritytwo.Remarks
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("Remarks"), DbType.String, parameterValue)

        Try
            ' Without a transaction the library obtains its own connection; with one, the command
            ' runs on the transaction's connection and enlists in it.
            If transaction Is Nothing Then
                ' ExecuteScalar returns an Object, which is converted implicitly to Int32 on
                ' assignment to the by-reference id.
                SecuritySurityTwoId = db.ExecuteScalar(dbCmd)
            Else
                SecuritySurityTwoId = db.ExecuteScalar(dbCmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given, since closing a
            ' caller's transaction connection would end work the caller still owns.
            If (transaction Is Nothing) Then
                If Not dbCmd.Connection Is Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Function(s)"

    Public Shared Function Update(c_securitysuritytwo As c_SecuritySurityTwo) As Integer
        Update = Update(c_securitysuritytwo, Nothing, Nothing, String.Empty)
    End Function


    Public Shared Function Update(c_securitysuritytwo As c_SecuritySurityTwo, transaction As DbTransaction) As Integer
        Update = Update(c_securitysuritytwo, Nothing, transaction, String.Empty)
    End Function


    Public Shared Function Update(c_securitysuritytwo As c_SecuritySurityTwo, transaction As DbTransaction, connectionStringName As String) As Integer
        Update = Update(c_securitysuritytwo, Nothing, transaction, connectionStringName)
    End Function


    Public Shared Function Update(c_securitysuritytwo As c_SecuritySurityTwo, criteria As String) As Integer
        Update = Update(c_securitysuritytwo, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(c_securitysuritytwo As c_SecuritySurityTwo, criteria As String, connectionStringName As String) As Integer
        Update = Update(c_securitysuritytwo, criteria, Nothing, connectionStringName)
    End Function


    Public Shared Function Update(c_securitysuritytwo As c_SecuritySurityTwo, criteria As String, transaction As DbTransaction) As Integer
        Update = Update(c_securitysuritytwo, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Builds an update whose SET list holds only the properties that carry a value, filters by the
    ''' object's key or by caller criteria, and returns the number of rows affected.
    ''' </summary>
    Public Shared Function Update(c_securitysuritytwo As c_SecuritySurityTwo, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As DbCommand
        Dim sql As New StringBuilder

        ' Parameterize the UPDATE statement

        If (c_securitysuritytwo.AccountId.HasValue) Then
            ' A separator is added only once the builder already holds an assignment, so the list
            ' never starts with a comma.
            If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")

            sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If


        ' Strings are included only when not Nothing, so Update cannot set Name to NULL; an empty
        ' string does overwrite the stored value.
        If (Not c_securitysuritytwo.Name Is Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")

            sql.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If


        If (Not c_securitysuritytwo.Address Is Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")

            sql.AppendFormat("Address = {0}", db.BuildParameterName("Address"))
        End If


        If (c_securitysuritytwo.NetMean.HasValue) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")

            sql.AppendFormat("NetMean = {0}", db.BuildParameterName("NetMean"))
        End If


        If (c_securitysuritytwo.CreatedBy.HasValue) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")

            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If


        ' Unlike Insert, CreatedOn is included whenever it has a value; DateTime.MinValue is
        ' turned into NULL when the parameters are bound.
        If (c_securitysuritytwo.CreatedOn.HasValue) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")

            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If


        If (c_securitysuritytwo.LastModifiedBy.HasValue) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")

            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If


        If (c_securitysuritytwo.LastModifiedOn.HasValue) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")

            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        If (Not c_securitysuritytwo.Remarks Is Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")

            sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        ' When no property carries a value there is nothing to set, so 0 is returned without
        ' running any SQL.
        If sql.Length = 0 Then
            Return 0
        End If

        ' With no criteria the object's key selects the row; with criteria the key is ignored and
        ' every matching row receives the same values.
        If (String.IsNullOrEmpty(criteria)) Then
            sql.AppendFormat("  where  SecuritySurityTwoId = {0}", db.BuildParameterName("SecuritySurityTwoId"))
        Else

            sql.AppendFormat(" where {0}", criteria)
        End If

        ' The update prefix is inserted last because the SET list had to be built first to test it
        ' for emptiness. Example: only Name and NetMean set, key 7, no criteria gives "update
        ' c_SecuritySurityTwo set Name = @Name, NetMean = @NetMean  where  SecuritySurityTwoId =
        ' @SecuritySurityTwoId" with 7 bound to the key.
        sql.Insert(0, "update c_SecuritySurityTwo set ")


        dbCmd = db.GetSqlStringCommand(sql.ToString())

        ' Parameters are added under exactly the same conditions as the SET text, so every
        ' placeholder gets one parameter; the MinValue of each type acts as a sentinel that writes
        ' NULL, since a nullable without value is simply left out.
        If (c_securitysuritytwo.AccountId.HasValue) Then
            If (c_securitysuritytwo.AccountId.Value = Int32.MinValue) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("AccountId"), DbType.Int32, c_securitysuritytwo.AccountId)
            End If
        End If

        ' No sentinel exists for strings, so the text is bound as given.
        If (Not c_securitysuritytwo.Name Is Nothing) Then
            db.AddInParameter(dbCmd, db.BuildParameterName("Name"), DbType.String, c_securitysuritytwo.Name)
        End If

        If (Not c_securitysuritytwo.Address Is Nothing) Then
            db.AddInParameter(dbCmd, db.BuildParameterName("Address"), DbType.String, c_securitysuritytwo.Address)
        End If

        If (c_securitysuritytwo.NetMean.HasValue) Then
            If (c_securitysuritytwo.NetMean.Value = Decimal.MinValue) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("NetMean"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("NetMean"), DbType.Decimal, c_securitysuritytwo.NetMean)
            End If
        End If

        If (c_securitysuritytwo.CreatedBy.HasValue) Then
            If (c_securitysuritytwo.CreatedBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, c_securitysuritytwo.CreatedBy)
            End If
        End If

        If (c_securitysuritytwo.CreatedOn.HasValue) Then
            If (c_securitysuritytwo.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_securitysuritytwo.CreatedOn)
            End If
        End If

        If (c_securitysuritytwo.LastModifiedBy.HasValue) Then
            If (c_securitysuritytwo.LastModifiedBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_securitysuritytwo.LastModifiedBy)
            End If
        End If

        If (c_securitysuritytwo.LastModifiedOn.HasValue) Then
            If (c_securitysuritytwo.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_securitysuritytwo.LastModifiedOn)
            End If
        End If

        If (Not c_securitysuritytwo.Remarks Is Nothing) Then
            db.AddInParameter(dbCmd, db.BuildParameterName("Remarks"), DbType.String, c_securitysuritytwo.Remarks)
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            ' The key parameter is bound only when the default key filter was written; caller
            ' criteria carry no parameters of their own.
            db.AddInParameter(dbCmd, db.BuildParameterName("SecuritySurityTwoId"), DbType.Int32, c_securitysuritytwo.SecuritySurityTwoId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the affected row count, which becomes the result; 0
                ' means no row matched the filter.
                Update = db.ExecuteNonQuery(dbCmd)
            Else
                Update = db.ExecuteNonQuery(dbCmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as Insert: a caller's transaction connection is left open.
            If (transaction Is Nothing) Then
                If Not dbCmd.Connection Is Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Function(s) "

    Public Shared Function Delete(c_securitysuritytwo As c_SecuritySurityTwo) As Integer
        Delete = Delete(c_securitysuritytwo, Nothing, Nothing, String.Empty)
    End Function


    Public Shared Function Delete(c_securitysuritytwo As c_SecuritySurityTwo, transaction As DbTransaction) As Integer
        Delete = Delete(c_securitysuritytwo, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(c_securitysuritytwo As c_SecuritySurityTwo, transaction As DbTransaction, connectionStringName As String) As Integer
        Delete = Delete(c_securitysuritytwo, Nothing, transaction, connectionStringName)
    End Function


    Public Shared Function Delete(criteria As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function


    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Deletes either the row whose key equals the object's SecuritySurityTwoId or every row
    ''' matching the criteria, and returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(c_securitysuritytwo As c_SecuritySurityTwo, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As DbCommand
        Dim sql As New StringBuilder

        ' Parameterize the DELETE statement
        sql.AppendFormat("delete from c_SecuritySurityTwo")

        ' The key filter reads c_securitysuritytwo.SecuritySurityTwoId, so an object must be
        ' supplied when criteria is empty; the criteria-only overloads pass Nothing for the object
        ' and therefore need non-empty criteria.
        If (String.IsNullOrEmpty(criteria)) Then
            sql.AppendFormat(" where SecuritySurityTwoId =  {0}", db.BuildParameterName("SecuritySurityTwoId"))
        Else

            ' Criteria are appended verbatim: Delete("AccountId = 3") produces "delete from
            ' c_SecuritySurityTwo where AccountId = 3" and removes every such row.
            sql.AppendFormat(" where {0}", criteria)
        End If

        dbCmd = db.GetSqlStringCommand(sql.ToString())

        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCmd, db.BuildParameterName("SecuritySurityTwoId"), DbType.Int32, c_securitysuritytwo.SecuritySurityTwoId)
        End If

        Try
            If transaction Is Nothing Then
                ' The returned count is 0 when nothing matched; no exception signals a missing
                ' row.
                Delete = db.ExecuteNonQuery(dbCmd)
            Else
                Delete = db.ExecuteNonQuery(dbCmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If Not dbCmd.Connection Is Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Functions"

    ''' <summary>
    ''' Selects every column of the table, adding the criteria text as the where clause when given;
    ''' empty criteria return all rows.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of c_SecuritySurityTwo)

        Dim query As String = "select * from c_SecuritySurityTwo"
        If (Not String.IsNullOrEmpty(criteria)) Then
            ' Criteria are joined as raw SQL, so they must already be valid SQL for this table's
            ' columns.
            query = query + " where " + criteria
        End If

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' BuildList consumes the whole reader before the Return completes, and the Finally
            ' block still runs after the Return to close the reader.
            dataReader = db.ExecuteReader(CommandType.Text, query)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed even when BuildList throws, releasing what it holds for the
            ' command.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If

        End Try
    End Function


    Public Shared Function Retrieve() As List(Of c_SecuritySurityTwo)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function


    Public Shared Function Retrieve(criteria As String) As List(Of c_SecuritySurityTwo)

        Retrieve = Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' Looks up one row by formatting the integer key into criteria, e.g. 42 becomes
    ''' "SecuritySurityTwoId = 42", and returns the first row found.
    ''' </summary>
    Public Shared Function RetrieveByKey(securitysuritytwoid As Int32, connectionStringName As String) As c_SecuritySurityTwo
        Dim list As List(Of c_SecuritySurityTwo) = Retrieve(String.Format("SecuritySurityTwoId = {0}", securitysuritytwoid), connectionStringName)

        ' A missing key gives Nothing rather than an exception, so callers must test the result.
        If list.Count = 0 Then
            RetrieveByKey = Nothing
        Else
            RetrieveByKey = list(0)
        End If
    End Function


    Public Shared Function RetrieveByKey(securitysuritytwoid As Int32) As c_SecuritySurityTwo
        RetrieveByKey = RetrieveByKey(securitysuritytwoid, String.Empty)
    End Function


#End Region

#Region "Exist Functions"

#End Region

#Region "Build List Function(s)"

    ''' <summary>
    ''' Turns each reader row into a new c_SecuritySurityTwo by reading the ten columns by name; a
    ''' result set lacking any of those columns makes the indexer fail.
    ''' </summary>
    Private Shared Function BuildList(dataReader As IDataReader) As List(Of c_SecuritySurityTwo)

        Dim list As New List(Of c_SecuritySurityTwo)
        Dim c_securitysuritytwo As c_SecuritySurityTwo

        ' Read advances one row at a time and returns False after the last, so an empty result
        ' yields an empty list, not Nothing.
        While dataReader.Read()
            c_securitysuritytwo = New c_SecuritySurityTwo

            ' DBNull columns are skipped, leaving the property at whatever a new object holds by
            ' default.
            If (Not IsDBNull(dataReader("SecuritySurityTwoId"))) Then
                ' The reader returns Object, and the assignment relies on implicit conversion to
                ' the property type.
                c_securitysuritytwo.SecuritySurityTwoId = dataReader("SecuritySurityTwoId")
            End If

            If (Not IsDBNull(dataReader("AccountId"))) Then
                c_securitysuritytwo.AccountId = dataReader("AccountId")
            End If

            If (Not IsDBNull(dataReader("Name"))) Then
                c_securitysuritytwo.Name = dataReader("Name")
            End If

            If (Not IsDBNull(dataReader("Address"))) Then
                c_securitysuritytwo.Address = dataReader("Address")
            End If

            If (Not IsDBNull(dataReader("NetMean"))) Then
                c_securitysuritytwo.NetMean = dataReader("NetMean")
            End If

            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                c_securitysuritytwo.CreatedBy = dataReader("CreatedBy")
            End If

            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                c_securitysuritytwo.CreatedOn = dataReader("CreatedOn")
            End If

            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                c_securitysuritytwo.LastModifiedBy = dataReader("LastModifiedBy")
            End If

            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                c_securitysuritytwo.LastModifiedOn = dataReader("LastModifiedOn")
            End If

            If (Not IsDBNull(dataReader("Remarks"))) Then
                c_securitysuritytwo.Remarks = dataReader("Remarks")
            End If

            ' Rows are added in the order the reader returns them; the query sets no ordering.
            list.Add(c_securitysuritytwo)

        End While

        BuildList = list

    End Function


#End Region

#Region "Helper Functions"

    ''' <summary>
    ''' Converts DataTable to List(Of c_SecuritySurityTwo)
    ''' </summary>
    ''' <param name="dt">DataTable</param>
    ''' <returns>Generic List of c_SecuritySurityTwo</returns>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of c_SecuritySurityTwo)
        ' Zero rows give Nothing instead of an empty list, unlike BuildList, so callers of this
        ' method must check for Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim c_securitysuritytwoList As List(Of c_SecuritySurityTwo)
        Dim c_securitysuritytwo As c_SecuritySurityTwo
        Dim dr As DataRow


        c_securitysuritytwoList = New List(Of c_SecuritySurityTwo)()
        c_securitysuritytwo = New c_SecuritySurityTwo()
        ' The property list is read once from a template instance and reused for every row, so
        ' each row is matched against the same set of public properties.
        Dim properties As System.Reflection.PropertyInfo() = c_securitysuritytwo.[GetType]().GetProperties()

        For i As Int32 = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            c_securitysuritytwo = New c_SecuritySurityTwo()

            For Each pro As System.Reflection.PropertyInfo In properties
                ' Each public property needs a same-named column in the table, since the row
                ' indexer is looked up by property name.
                If (dr(pro.Name) Is DBNull.Value) Then
                    ' DBNull becomes Nothing, which leaves nullable properties without a value and
                    ' string properties as Nothing.
                    pro.SetValue(c_securitysuritytwo, Nothing, Nothing)
                Else
                    ' The cell value is passed through reflection without conversion, so its type
                    ' must already be assignable to the property type.
                    pro.SetValue(c_securitysuritytwo, dr(pro.Name), Nothing)
                End If
            Next

            c_securitysuritytwoList.Add(c_securitysuritytwo)
        Next

        c_securitysuritytwo = Nothing
        properties = Nothing
        Return c_securitysuritytwoList
    End Function

    ''' <summary>
    ''' Converts List(Of c_SecuritySurityTwo) to DataTable
    ''' </summary>
    ''' <param name="c_securitysuritytwoList">List of c_SecuritySurityTwo</param>
    ''' <returns>DataTable</returns>
    Public Shared Function ToDataTable(c_securitysuritytwoList As List(Of c_SecuritySurityTwo)) As DataTable
        ' An empty list gives Nothing rather than an empty table.
        If c_securitysuritytwoList.Count = 0 Then
            Return Nothing
        End If

        Dim dt As DataTable
        Dim dr As DataRow
        Dim c_securitysuritytwo As c_SecuritySurityTwo

        ' Column definitions come from the first element's runtime type, and every other element
        ' is read with those same properties.
        Dim properties As System.Reflection.PropertyInfo() = c_securitysuritytwoList(0).[GetType]().GetProperties()

        dt = New DataTable()

        Dim i As Int32 = 0
        While i < properties.Length
            Dim pro As System.Reflection.PropertyInfo = properties(i)
            ' DataTable columns cannot be typed as Nullable, so the inner type name is pulled out
            ' of the generic type's text. Example: "System.Nullable`1[System.Int32]" is cut at "["
            ' to "[System.Int32]", the brackets are removed to leave "System.Int32", and
            ' Type.GetType resolves it without throwing and ignoring case.
            If (pro.PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(pro.Name, Type.GetType(pro.PropertyType.ToString().Substring(pro.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic types such as String are used as the column type directly.
                dt.Columns.Add(New DataColumn(pro.Name, pro.PropertyType))
            End If
            i += 1
        End While

        For i = 0 To c_securitysuritytwoList.Count - 1
            c_securitysuritytwo = c_securitysuritytwoList(i)
            dr = dt.NewRow()

            For Each pro As System.Reflection.PropertyInfo In properties

                ' A property that reads as Nothing, including a nullable without a value, is
                ' stored as DBNull, the value a DataRow uses for a missing cell.
                If (pro.GetValue(c_securitysuritytwo, Nothing) Is Nothing) Then
                    dr(pro.Name) = DBNull.Value
                Else
                    dr(pro.Name) = pro.GetValue(c_securitysuritytwo, Nothing)
                End If
            Next
            ' Each row is added only after all its cells are filled, one row per list element in
            ' list order.
            dt.Rows.Add(dr)
        Next

        dr = Nothing
        properties = Nothing
        Return dt
    End Function

#End Region

End Class

End Namespace
