Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Text
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

    ''' <summary>
    ''' Maps rows of the LCClaimPayDocDetail table to and from LCClaimPayDocDetail model objects
    ''' using SQL text built on each call. Each family of overloads passes its arguments to one
    ''' full-parameter method. That method picks the database from the given connection string name,
    ''' or from ConfigManager.ConnectionStringName when the name is empty, then builds a
    ''' parameterised command and runs it either alone or inside the caller's DbTransaction. Reads
    ''' go through Retrieve, which hands an open data reader to BuildList to turn each row into an
    ''' object; RetrieveByKey is a keyed wrapper over Retrieve. ToListOfObjects and ToDataTable
    ''' convert between objects and DataTables by reflection over the model's public properties,
    ''' matching columns to properties by name.
    ''' </summary>
    Public Class LCClaimPayDocDetailDalc 

        '**************************************************************************************************************
        'Class Name: LCClaimPayDocDetailDalc
        'Functions/Methods: Insert, Update, Delete, Retrieve, RetrieveByKey, ToListOfObjects, ToDataTable
        '**************************************************************************************************************
        '1========
        'This method Insert a record into the LCClaimPayDocDetail table.
        '1----
        Public Shared Overloads Sub Insert(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail)
            ' Passing Nothing for the ByRef id gives the full method a throwaway 0, so this
            ' overload and the others without an id argument discard the newly generated key.
            Insert(lcclaimpaydocdetail, Nothing, String.Empty, Nothing)
        End Sub
        '2----
        Public Shared Overloads Sub Insert(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal connectionStringName As String)
            Insert(lcclaimpaydocdetail, Nothing, connectionStringName, Nothing)
        End Sub
        '3----
        Public Shared Overloads Sub Insert(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByRef LCClaimPayDocDetailId As Int32)
            ' Uses the default connection and no transaction; the generated key comes back through
            ' LCClaimPayDocDetailId.
            Insert(lcclaimpaydocdetail, Nothing, String.Empty, LCClaimPayDocDetailId)
        End Sub
        '4----
        Public Shared Overloads Sub Insert(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal connectionStringName As String, ByRef LCClaimPayDocDetailId As Int32)
            Insert(lcclaimpaydocdetail, Nothing, connectionStringName, LCClaimPayDocDetailId)
        End Sub
        '5----
        Public Shared Overloads Sub Insert(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal transaction As DbTransaction, ByRef LCClaimPayDocDetailId As Int32)
            Insert(lcclaimpaydocdetail, transaction, String.Empty, LCClaimPayDocDetailId)

        End Sub
        '6----
        Public Shared Overloads Sub Insert(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(lcclaimpaydocdetail, transaction, connectionStringName, Nothing)

        End Sub
        '7----
        Public Shared Overloads Sub Insert(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal transaction As DbTransaction)
            Insert(lcclaimpaydocdetail, transaction, String.Empty, Nothing)

        End Sub
        '8----
        Public Shared Overloads Sub Insert(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LCClaimPayDocDetailId As Int32)

            ' Create the database object.
            Dim db As Database
            ' A null or empty name falls back to the application's default connection string name,
            ' so every overload that passes String.Empty uses that default.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The command is built as text with named placeholders, and parameters with the same
            ' names are added afterwards.
            Dim cmd As DbCommand
            Dim sqlStr As New StringBuilder
            Dim obj As Object

            ' Every column except the identity key is listed, because the key is produced by the
            ' database and read back below.
            sqlStr.Append("insert into LCClaimPayDocDetail(")
            sqlStr.Append("[LCClaimId], [PayDocument], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlStr.Append(") values( ")
            sqlStr.AppendFormat("{0}", db.BuildParameterName("LCClaimId"))
            sqlStr.AppendFormat(",{0}", db.BuildParameterName("PayDocument"))
            sqlStr.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlStr.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlStr.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlStr.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlStr.Append(")")
            ' Running scope_identity in the same batch makes ExecuteScalar return the key
            ' generated by this insert, not one from another scope; its decimal result is narrowed
            ' by CInt below.
            sqlStr.Append(" select scope_identity()")

            ' Create the Command object for the insert statement.
            cmd = db.GetSqlStringCommand(sqlStr.ToString())

            ' Each property that is Nothing becomes DBNull, so its column is stored as NULL;
            ' unlike Update, Int32.MinValue gets no special handling here and is stored as given.
            If lcclaimpaydocdetail.LCClaimId IsNot Nothing Then
                obj = lcclaimpaydocdetail.LCClaimId
            Else
                obj = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LCClaimId"), DbType.Int32, obj)
            If lcclaimpaydocdetail.PayDocument IsNot Nothing Then
                obj = lcclaimpaydocdetail.PayDocument
            Else
                obj = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PayDocument"), DbType.String, obj)
            If lcclaimpaydocdetail.CreatedBy IsNot Nothing Then
                obj = lcclaimpaydocdetail.CreatedBy
            Else
                obj = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
            ' DateTime.MinValue is treated the same as Nothing and stored as NULL, so a
            ' default-initialised date is never written as that value.
            If lcclaimpaydocdetail.CreatedOn IsNot Nothing AndAlso lcclaimpaydocdetail.CreatedOn.Value <> DateTime.MinValue Then
                obj = lcclaimpaydocdetail.CreatedOn
            Else
                obj = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
            If lcclaimpaydocdetail.LastModifiedBy IsNot Nothing Then
                obj = lcclaimpaydocdetail.LastModifiedBy
            Else
                obj = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
            If lcclaimpaydocdetail.LastModifiedOn IsNot Nothing AndAlso lcclaimpaydocdetail.LastModifiedOn.Value <> DateTime.MinValue Then
                obj = lcclaimpaydocdetail.LastModifiedOn
            Else
                obj = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)
            Try

                ' Without a transaction the database object supplies its own connection; with one,
                ' the command runs on the caller's connection, and commit or rollback stays with
                ' the caller.
                If transaction Is Nothing Then
                    ' The key is written to the caller only after the insert succeeds, so when an
                    ' exception is thrown the ByRef argument keeps its previous value.
                    LCClaimPayDocDetailId = CInt(db.ExecuteScalar(cmd))
                Else
                    LCClaimPayDocDetailId = CInt(db.ExecuteScalar(cmd, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' close the connection, if it was created by in this method
                If transaction Is Nothing Then
                    ' An open connection on the command is closed only when no transaction was
                    ' passed; a transaction's connection belongs to the caller and must stay open
                    ' until the caller commits.
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

        '========
        'This method updates a record in the LCClaimPayDocDetail table.
        '1----
        Public Shared Overloads Function Update(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail) As Int32

            ' With no criteria, the update targets the single row whose LCClaimPayDocDetailId
            ' matches the object's key.
            Return (Update(lcclaimpaydocdetail, Nothing, Nothing, String.Empty))

        End Function

        '2----
        Public Shared Overloads Function Update(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal transaction As DbTransaction) As Int32

            Return (Update(lcclaimpaydocdetail, Nothing, transaction, String.Empty))

        End Function

        '3------
        Public Shared Overloads Function Update(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Return (Update(lcclaimpaydocdetail, Nothing, transaction, connectionStringName))

        End Function

        '4------
        Public Shared Overloads Function Update(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal criteria As String) As Int32

            ' The criteria text replaces the key condition, so every row it matches receives the
            ' same non-Nothing values from the object.
            Return (Update(lcclaimpaydocdetail, criteria, Nothing, String.Empty))

        End Function

        '5------
        Public Shared Overloads Function Update(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal criteria As String, ByVal connectionStringName As String) As Int32

            Return (Update(lcclaimpaydocdetail, criteria, Nothing, connectionStringName))

        End Function

        '6------
        Public Shared Overloads Function Update(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Return (Update(lcclaimpaydocdetail, criteria, transaction, String.Empty))

        End Function

        '8------
        Public Shared Overloads Function Update(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            ' Create the database object.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlStr As New StringBuilder

            ' Only properties that are not Nothing enter the SET list, so a partly filled object
            ' changes just those columns; a comma is prepended whenever the builder already holds
            ' an assignment.
            If lcclaimpaydocdetail.LCClaimId IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
                    sqlStr.Append(", ")
                End If

                sqlStr.AppendFormat("LCClaimId = {0}", db.BuildParameterName("LCClaimId"))
            End If
            If lcclaimpaydocdetail.PayDocument IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
                    sqlStr.Append(", ")
                End If

                sqlStr.AppendFormat("PayDocument = {0}", db.BuildParameterName("PayDocument"))
            End If
            If lcclaimpaydocdetail.CreatedBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
                    sqlStr.Append(", ")
                End If

                sqlStr.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If lcclaimpaydocdetail.CreatedOn IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
                    sqlStr.Append(", ")
                End If

                sqlStr.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If lcclaimpaydocdetail.LastModifiedBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
                    sqlStr.Append(", ")
                End If

                sqlStr.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If lcclaimpaydocdetail.LastModifiedOn IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlStr.ToString()) Then
                    sqlStr.Append(", ")
                End If

                sqlStr.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' With no property set there is nothing to write, so 0 is returned without the
            ' database being touched.
            If sqlStr.Length = 0 Then
                Return 0
            End If

            ' The criteria string is appended verbatim, so it must be a complete SQL condition
            ' with literal values; no parameters are bound for it.
            If String.IsNullOrEmpty(criteria) Then
                sqlStr.AppendFormat("  where  LCClaimPayDocDetailId = {0}", db.BuildParameterName("LCClaimPayDocDetailId"))
            Else
                sqlStr.AppendFormat(" where {0}", criteria)
            End If

            ' The statement head is inserted last because the SET list must be built first to
            ' learn whether any update is needed. For example, with only PayDocument and
            ' LastModifiedOn set and no criteria, the result on SQL Server is: update
            ' LCClaimPayDocDetail set PayDocument = @PayDocument, LastModifiedOn = @LastModifiedOn
            ' where LCClaimPayDocDetailId = @LCClaimPayDocDetailId.
            sqlStr.Insert(0, "update LCClaimPayDocDetail set ")
            ' Create the Command object for the update statement.
            cmd = db.GetSqlStringCommand(sqlStr.ToString())


            ' Parameters are added under the same Nothing checks used to build the SET list, so
            ' each placeholder gets exactly one parameter; changing one side without the other
            ' breaks the command.
            If lcclaimpaydocdetail.LCClaimId IsNot Nothing Then
                ' Because Nothing already means "leave the column unchanged", Int32.MinValue
                ' serves as the marker for writing NULL; for example, LCClaimId = Int32.MinValue
                ' sets LCClaimId to NULL.
                If lcclaimpaydocdetail.LCClaimId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LCClaimId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LCClaimId"), DbType.Int32, lcclaimpaydocdetail.LCClaimId)
                End If
            End If
            ' PayDocument has no marker value, so an empty string is stored as an empty string and
            ' this method cannot set the column to NULL.
            If lcclaimpaydocdetail.PayDocument IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("PayDocument"), DbType.String, lcclaimpaydocdetail.PayDocument)
            End If
            If lcclaimpaydocdetail.CreatedBy IsNot Nothing Then
                If lcclaimpaydocdetail.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, lcclaimpaydocdetail.CreatedBy)
                End If
            End If
            If lcclaimpaydocdetail.CreatedOn IsNot Nothing Then
                ' DateTime.MinValue plays the same role for dates and turns into a NULL write.
                If lcclaimpaydocdetail.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, lcclaimpaydocdetail.CreatedOn)
                End If
            End If
            If lcclaimpaydocdetail.LastModifiedBy IsNot Nothing Then
                If lcclaimpaydocdetail.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, lcclaimpaydocdetail.LastModifiedBy)
                End If
            End If
            If lcclaimpaydocdetail.LastModifiedOn IsNot Nothing Then
                If lcclaimpaydocdetail.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, lcclaimpaydocdetail.LastModifiedOn)
                End If
            End If
            ' The key parameter is bound only when the key condition was used in the WHERE clause
            ' above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("LCClaimPayDocDetailId"), DbType.Int32, lcclaimpaydocdetail.LCClaimPayDocDetailId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows affected, so 0 means the key or
                    ' criteria matched no row.
                    Return CInt(db.ExecuteNonQuery(cmd))
                Else
                    Return CInt(db.ExecuteNonQuery(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' close the connection, if it was created by in this method
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        '========
        'This method delete a record from the LCClaimPayDocDetail table.
        '1----
        Public Shared Overloads Function Delete(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail) As Int32

            Return (Delete(lcclaimpaydocdetail, Nothing, Nothing, String.Empty))

        End Function

        '2----
        Public Shared Overloads Function Delete(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal transaction As DbTransaction) As Int32

            Return (Delete(lcclaimpaydocdetail, Nothing, transaction, String.Empty))

        End Function

        '3----
        Public Shared Overloads Function Delete(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Return (Delete(lcclaimpaydocdetail, Nothing, transaction, connectionStringName))

        End Function

        '4----
        Public Shared Overloads Function Delete(ByVal criteria As String) As Int32

            ' These criteria-only overloads pass no object, which works because a non-empty
            ' criteria never reads it; an empty criteria here would make the full method read the
            ' key from Nothing and fail.
            Return (Delete(Nothing, criteria, Nothing, String.Empty))

        End Function

        '5----
        Public Shared Overloads Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

            Return (Delete(Nothing, criteria, Nothing, connectionStringName))

        End Function

        '6----
        Public Shared Overloads Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Return (Delete(Nothing, criteria, transaction, String.Empty))

        End Function

        '8------
        Public Shared Overloads Function Delete(ByVal lcclaimpaydocdetail As LCClaimPayDocDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            ' Create the database object.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sqlStr As New StringBuilder
            sqlStr.AppendFormat("delete from LCClaimPayDocDetail")
            ' Without criteria, only the row whose key matches the object's key is deleted; with
            ' criteria, every matching row is deleted, and the text is used verbatim as the WHERE
            ' condition.
            If String.IsNullOrEmpty(criteria) Then
                sqlStr.AppendFormat(" where LCClaimPayDocDetailId =  {0}", db.BuildParameterName("LCClaimPayDocDetailId"))
            Else
                sqlStr.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlStr.ToString())
            If String.IsNullOrEmpty(criteria) Then
                ' The object must not be Nothing on this path, because its key supplies the only
                ' parameter.
                db.AddInParameter(cmd, db.BuildParameterName("LCClaimPayDocDetailId"), DbType.Int32, lcclaimpaydocdetail.LCClaimPayDocDetailId)
            End If
            Try
                If transaction Is Nothing Then
                    Return CInt(db.ExecuteNonQuery(cmd))
                Else
                    Return CInt(db.ExecuteNonQuery(cmd, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' close the connection, if it was created by in this method
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Function

        '========
        'This method retrieves the records from the LCClaimPayDocDetail table.
        '1----
        ' pass the connectionstring name here
        Public Shared Overloads Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of LCClaimPayDocDetail)

            ' All columns are selected so that BuildList can read each one by name; an empty
            ' criteria returns the whole table.
            Dim sqlStr As String = "select * from LCClaimPayDocDetail"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlStr += " where " + criteria
            End If


            ' Create the database object.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                ' The command runs as plain text with no parameters, so any values must already be
                ' written into the criteria.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlStr), IDataReader)
                ' BuildList reads the reader to the end before returning, so the list is complete
                ' before the reader is closed in Finally.
                Return BuildList(dataReader) 'Create list of objects from the Idatareader object
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed in Finally, so it does not stay open after the call whether
                ' BuildList succeeds or throws.
                If dataReader IsNot Nothing Then
                    If dataReader.IsClosed = False Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        '2----
        Public Shared Overloads Function Retrieve() As List(Of LCClaimPayDocDetail)

            ' With both arguments empty, the whole table is read through the default connection.
            Return (Retrieve(String.Empty, String.Empty))

        End Function

        '3----
        Public Shared Overloads Function Retrieve(ByVal criteria As String) As List(Of LCClaimPayDocDetail)

            Return (Retrieve(criteria, String.Empty))

        End Function

        '========
        'This method retrieves the records from the table based on the primary key.

        Public Shared Overloads Function RetrieveByKey(ByVal lcclaimpaydocdetailid As Int32, ByVal connectionStringName As String) As LCClaimPayDocDetail
            Dim lcclaimpaydocdetailList As List(Of LCClaimPayDocDetail)

            ' The key is formatted into the criteria text, so 42 becomes LCClaimPayDocDetailId =
            ' 42; as an Int32 it can only contribute digits and a sign.
            lcclaimpaydocdetailList = Retrieve(String.Format("LCClaimPayDocDetailId = {0}", lcclaimpaydocdetailid), connectionStringName)
            ' A key with no matching row returns Nothing rather than an empty object; if more than
            ' one row matched, only the first is returned.
            If (lcclaimpaydocdetailList.Count = 0) Then Return Nothing

            Return lcclaimpaydocdetailList(0)

        End Function

        Public Shared Overloads Function RetrieveByKey(ByVal lcclaimpaydocdetailid As Int32) As LCClaimPayDocDetail

            Return (RetrieveByKey(lcclaimpaydocdetailid, String.Empty))

        End Function

        '============
        ' This function accept data reader and build list of objects
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of LCClaimPayDocDetail)

            Dim lcclaimpaydocdetailList As New List(Of LCClaimPayDocDetail)

            Dim lcclaimpaydocdetail As LCClaimPayDocDetail

            ' One model object is created per row; a NULL column is skipped, leaving that property
            ' at whatever default the model gives it.
            While dataReader.Read()        ' if records are present, build the list of objects
                lcclaimpaydocdetail = New LCClaimPayDocDetail()

                If Not IsDBNull(dataReader.Item("LCClaimPayDocDetailId")) Then
                    ' CInt, CStr and CDate convert the boxed column values, so a column whose
                    ' stored value cannot convert makes the whole read throw.
                    lcclaimpaydocdetail.LCClaimPayDocDetailId = CInt(dataReader.Item("LCClaimPayDocDetailId"))
                End If

                If Not IsDBNull(dataReader.Item("LCClaimId")) Then
                    lcclaimpaydocdetail.LCClaimId = CInt(dataReader.Item("LCClaimId"))
                End If

                If Not IsDBNull(dataReader.Item("PayDocument")) Then
                    lcclaimpaydocdetail.PayDocument = CStr(dataReader.Item("PayDocument"))
                End If

                If Not IsDBNull(dataReader.Item("CreatedBy")) Then
                    lcclaimpaydocdetail.CreatedBy = CInt(dataReader.Item("CreatedBy"))
                End If

                If Not IsDBNull(dataReader.Item("CreatedOn")) Then
                    lcclaimpaydocdetail.CreatedOn = CDate(dataReader.Item("CreatedOn"))
                End If

                If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
                    lcclaimpaydocdetail.LastModifiedBy = CInt(dataReader.Item("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
                    lcclaimpaydocdetail.LastModifiedOn = CDate(dataReader.Item("LastModifiedOn"))
                End If

                lcclaimpaydocdetailList.Add(lcclaimpaydocdetail)
            End While

            Return lcclaimpaydocdetailList

        End Function

        '============
        ' This function accept data DataTable and build list of objects
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of LCClaimPayDocDetail)

            ' An empty table returns Nothing, not an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then Return Nothing
            Dim lcclaimpaydocdetailList As New List(Of LCClaimPayDocDetail)
            Dim lcclaimpaydocdetail As New LCClaimPayDocDetail()

            ' The property list is read once from a sample instance and reused for every row.
            Dim props As PropertyInfo() = (lcclaimpaydocdetail.GetType()).GetProperties()
            ' if records are present, build the list of objects
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                lcclaimpaydocdetail = New LCClaimPayDocDetail()

                For Each p As PropertyInfo In props
                    ' Every public property of the model must have a column of the same name in
                    ' the table, or indexing the row throws; extra columns are ignored. A NULL
                    ' cell sets the property to Nothing, and any other value is assigned as is, so
                    ' its type must match the property's type.
                    If dr(p.Name) Is DBNull.Value Then
                        p.SetValue(lcclaimpaydocdetail, Nothing, Nothing)
                    Else
                        p.SetValue(lcclaimpaydocdetail, dr(p.Name), Nothing)
                    End If
                Next

                lcclaimpaydocdetailList.Add(lcclaimpaydocdetail)
            Next
            lcclaimpaydocdetail = Nothing
            props = Nothing
            Return lcclaimpaydocdetailList

        End Function

        '============
        ' This function accept list of objects and convert into DataTable
        Public Shared Function ToDataTable(ByVal lcclaimpaydocdetailList As List(Of LCClaimPayDocDetail)) As DataTable
            ' An empty list returns Nothing, and the column layout is taken from the first item's
            ' properties.
            If lcclaimpaydocdetailList.Count = 0 Then Return Nothing
            Dim dtRow As DataRow
            Dim props As PropertyInfo() = (lcclaimpaydocdetailList(0).GetType()).GetProperties()  'Get all properties
            'Create empty table
            Dim lcclaimpaydocdetailDatatable As New DataTable()
            For i As Integer = 0 To props.Length - 1
                Dim [property] As PropertyInfo = props(i)
                'define the type of column
                If [property].PropertyType.IsGenericType Then
                    ' A DataColumn cannot have a Nullable type, so a generic property type is
                    ' mapped to its type argument by parsing the type name. For example,
                    ' System.Nullable`1[System.Int32] is cut from the first bracket to
                    ' [System.Int32], the brackets are removed, and System.Int32 is looked up
                    ' without throwing and ignoring case.
                    lcclaimpaydocdetailDatatable.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    lcclaimpaydocdetailDatatable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            'now add items in rows.
            For i As Integer = 0 To lcclaimpaydocdetailList.Count - 1
                Dim lcclaimpaydocdetail As LCClaimPayDocDetail = lcclaimpaydocdetailList(i)
                dtRow = lcclaimpaydocdetailDatatable.NewRow()
                For j As Integer = 0 To props.Length - 1
                    Dim [property] As PropertyInfo = props(j)
                    ' A property that is Nothing becomes DBNull, which matches how ToListOfObjects
                    ' turns DBNull back into Nothing.
                    If ([property].GetValue(lcclaimpaydocdetail, Nothing) Is Nothing) Then
                        dtRow([property].Name) = DBNull.Value
                    Else
                        dtRow([property].Name) = [property].GetValue(lcclaimpaydocdetail, Nothing)
                    End If
                Next

                ' Each row is added only after all its cells are filled, so the table holds one
                ' row per list item, in list order.
                lcclaimpaydocdetailDatatable.Rows.Add(dtRow)
            Next
            dtRow = Nothing
            props = Nothing
            Return lcclaimpaydocdetailDatatable
        End Function

    End Class
End Namespace
