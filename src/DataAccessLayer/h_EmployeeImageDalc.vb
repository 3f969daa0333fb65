Imports Pelravia.Bank.Model
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Text
Imports System.Reflection


Namespace DataAccessLayer
    ''' <summary>
    ''' Maps h_EmployeeImage objects to and from the h_EmployeeImage table through an Enterprise
    ''' Library Database obtained from DatabaseFactory. Each operation has short overloads that fill
    ''' in defaults (no transaction, empty connection-string name, no criteria, a throwaway id) and
    ''' forward to one full overload. That overload picks the database, builds SQL text whose
    ''' placeholders come from BuildParameterName, binds values under the same names and runs the
    ''' command either alone or inside the caller's DbTransaction. It closes the connection only
    ''' when no transaction was passed. Retrieve hands its open reader to BuildList, and
    ''' RetrieveByKey narrows Retrieve to one key. ToListOfObjects and ToDataTable convert between
    ''' lists and DataTables by reflecting over the public properties of h_EmployeeImage.
    ''' </summary>
    Public Class h_EmployeeImageDalc

#Region "InsertMethod"
        ''' <summary>
        ''' Uses the default connection and no transaction; the identity value produced by the
        ''' insert lands in a local and is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_employeeimage As h_EmployeeImage)
            Dim EmployeeImageId As Integer = 0
            Insert(h_employeeimage, Nothing, String.Empty, EmployeeImageId)
        End Sub

        Public Shared Sub Insert(ByVal h_employeeimage As h_EmployeeImage, ByVal connectionStringName As String)
            Dim EmployeeImageId As Integer = 0
            Insert(h_employeeimage, Nothing, connectionStringName, EmployeeImageId)
        End Sub

        ''' <summary>
        ''' Callers who need the new row's key use a ByRef overload such as this one; the value is
        ''' written only after the insert succeeds.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_employeeimage As h_EmployeeImage, ByRef EmployeeImageId As Integer)
            Insert(h_employeeimage, Nothing, String.Empty, EmployeeImageId)
        End Sub

        Public Shared Sub Insert(ByVal h_employeeimage As h_EmployeeImage, ByVal connectionStringName As String, ByRef EmployeeImageId As Integer)
            Insert(h_employeeimage, Nothing, connectionStringName, EmployeeImageId)
        End Sub

        ''' <summary>
        ''' The transaction's connection determines the database actually used, so the
        ''' connection-string name is left empty here.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_employeeimage As h_EmployeeImage, ByVal transaction As DbTransaction, ByRef EmployeeImageId As Integer)
            Insert(h_employeeimage, transaction, String.Empty, EmployeeImageId)
        End Sub

        Public Shared Sub Insert(ByVal h_employeeimage As h_EmployeeImage, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim EmployeeImageId As Integer = 0
            Insert(h_employeeimage, transaction, connectionStringName, EmployeeImageId)
        End Sub

        Public Shared Sub Insert(ByVal h_employeeimage As h_EmployeeImage, ByVal transaction As DbTransaction)
            Dim EmployeeImageId As Integer = 0
            Insert(h_employeeimage, transaction, String.Empty, EmployeeImageId)
        End Sub

        ''' <summary>
        ''' Full insert. The statement lists six columns and leaves EmployeeImageId for the database
        ''' to generate. Each call appends "select scope_identity()" to the same batch so
        ''' ExecuteScalar returns the new key, which is written to the ByRef EmployeeImageId.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_employeeimage As h_EmployeeImage, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EmployeeImageId As Integer)
            Dim db As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; every
            ' full overload in this class resolves the database the same way.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand

            Dim paramValue As Object
            Dim sqlQuery As New StringBuilder

            sqlQuery.Append("insert into h_EmployeeImage(")
            sqlQuery.Append("[EmployeeId], [ImageFile], [CreatedBy], [CreatedOn], [LastModifiedOn], [LastModifiedBy]")
            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's prefix (with SQL Server, "EmployeeId" becomes
            ' "@EmployeeId"). The parameters added below must use the same names, or a placeholder
            ' is left without a value.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ImageFile"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.Append(")")
            ' scope_identity returns the identity created in the current scope, so identities made
            ' by triggers in other tables don't leak into the result; it is returned as a decimal,
            ' which CInt narrows to Integer.
            sqlQuery.Append(" select scope_identity()")
            command = db.GetSqlStringCommand(sqlQuery.ToString())


            ' A nullable field without a value is sent as DBNull, so the column is stored as NULL.
            ' All six parameters are added on every insert, whatever the object holds.
            If h_employeeimage.EmployeeId.HasValue Then
                paramValue = h_employeeimage.EmployeeId
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("EmployeeId"), DbType.Int32, paramValue)


            ' Only Nothing becomes NULL; any non-Nothing byte array, even a zero-length one, is
            ' sent as the column value.
            If h_employeeimage.ImageFile IsNot Nothing Then
                paramValue = h_employeeimage.ImageFile
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("ImageFile"), DbType.Binary, paramValue)


            If h_employeeimage.CreatedBy.HasValue Then
                paramValue = h_employeeimage.CreatedBy
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)


            ' DateTime.MinValue is treated as "not set" and stored as NULL, the same as an empty
            ' Nullable; for example, a CreatedOn of 1/1/0001 writes NULL.
            If h_employeeimage.CreatedOn.HasValue AndAlso h_employeeimage.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = h_employeeimage.CreatedOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)


            If h_employeeimage.LastModifiedOn.HasValue AndAlso h_employeeimage.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = h_employeeimage.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


            If h_employeeimage.LastModifiedBy.HasValue Then
                paramValue = h_employeeimage.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)


            ' Without a transaction, Enterprise Library opens and manages its own connection for
            ' ExecuteScalar. With a transaction, the command runs on the transaction's connection,
            ' which must stay open for the caller's later work.
            Try
                If transaction Is Nothing Then
                    EmployeeImageId = CInt(db.ExecuteScalar(command))
                Else
                    EmployeeImageId = CInt(db.ExecuteScalar(command, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owns it. Closing a transaction's
                ' connection would break the caller's remaining commands and its commit or
                ' rollback. The null check covers a command that has no connection attached.
                If transaction Is Nothing Then
                    If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Sub


#End Region

#Region "UpdateMethod"
        ''' <summary>
        ''' Updates a record in the h_EmployeeImage table.
        ''' </summary>
        Public Shared Function Update(ByVal h_employeeimage As h_EmployeeImage) As Integer
            ' Criteria is Nothing, so the full overload matches the row by the object's
            ' EmployeeImageId.
            Update = Update(h_employeeimage, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the h_EmployeeImage table.
        ''' </summary>
        Public Shared Function Update(ByVal h_employeeimage As h_EmployeeImage, ByVal transaction As DbTransaction) As Integer
            Update = Update(h_employeeimage, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the h_EmployeeImage table.
        ''' </summary>
        Public Shared Function Update(ByVal h_employeeimage As h_EmployeeImage, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(h_employeeimage, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the h_EmployeeImage table.
        ''' </summary>
        Public Shared Function Update(ByVal h_employeeimage As h_EmployeeImage, ByVal criteria As String) As Integer
            ' With criteria, the caller's condition replaces the key match and the object's
            ' EmployeeImageId is not bound.
            Return Update(h_employeeimage, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the h_EmployeeImage table.
        ''' </summary>
        Public Shared Function Update(ByVal h_employeeimage As h_EmployeeImage, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(h_employeeimage, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the h_EmployeeImage table.
        ''' </summary>
        Public Shared Function Update(ByVal h_employeeimage As h_EmployeeImage, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(h_employeeimage, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the h_EmployeeImage table.
        ''' </summary>

        Public Shared Function Update(ByVal h_employeeimage As h_EmployeeImage, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Full update; returns the number of rows affected. Only fields that carry a value go
            ' into the SET list (a Nullable with HasValue, or ImageFile not Nothing), so unset
            ' fields leave their columns unchanged. Integer.MinValue or DateTime.MinValue means
            ' "write NULL". For example, an object with only EmployeeId = Integer.MinValue and
            ' EmployeeImageId = 7 produces "update h_EmployeeImage set EmployeeId = @EmployeeId
            ' where EmployeeImageId = @EmployeeImageId", with @EmployeeId bound to DBNull and
            ' @EmployeeImageId to 7.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand

            Dim sqlQuery As New StringBuilder
            ' A comma goes in only when the builder already holds a fragment, so the first
            ' assignment has no leading separator. This check depends on the "update ... set"
            ' prefix not being in the builder yet.
            If h_employeeimage.EmployeeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If


            If h_employeeimage.ImageFile IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ImageFile = {0}", db.BuildParameterName("ImageFile"))
            End If

            If h_employeeimage.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If h_employeeimage.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If h_employeeimage.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If h_employeeimage.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If


            ' With nothing to assign, no statement is sent and 0 is returned, the same result as
            ' an update that matched no rows.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' Criteria text is appended verbatim after "where"; it must be a complete condition on
            ' this table, because no parameters are bound for it.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  EmployeeImageId = {0}", db.BuildParameterName("EmployeeImageId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted at position 0 only at this point so that the emptiness checks
            ' above saw only the SET list.
            sqlQuery.Insert(0, "update h_EmployeeImage set ")
            command = db.GetSqlStringCommand(sqlQuery.ToString())


            ' Parameters are added under exactly the same conditions as the SET fragments above,
            ' so each placeholder has one bound value; changing one condition without the other
            ' leaves the statement and its parameters out of step.
            If h_employeeimage.EmployeeId.HasValue Then
                If h_employeeimage.EmployeeId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("EmployeeId"), DbType.Int32, h_employeeimage.EmployeeId)
                End If
            End If

            ' ImageFile has no sentinel value: Nothing skips the column, so this method cannot set
            ' ImageFile to NULL.
            If h_employeeimage.ImageFile IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("ImageFile"), DbType.Binary, h_employeeimage.ImageFile)
            End If

            If h_employeeimage.CreatedBy.HasValue Then
                If h_employeeimage.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, h_employeeimage.CreatedBy)
                End If
            End If

            ' Unlike Insert, a CreatedOn of DateTime.MinValue is still included in the SET list,
            ' where it explicitly writes NULL rather than leaving the column as it was.
            If h_employeeimage.CreatedOn.HasValue Then
                If h_employeeimage.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_employeeimage.CreatedOn)
                End If
            End If

            If h_employeeimage.LastModifiedOn.HasValue Then
                If h_employeeimage.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_employeeimage.LastModifiedOn)
                End If
            End If

            If h_employeeimage.LastModifiedBy.HasValue Then
                If h_employeeimage.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_employeeimage.LastModifiedBy)
                End If
            End If

            ' The key is bound only when the default where clause refers to @EmployeeImageId.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("EmployeeImageId"), DbType.Int32, h_employeeimage.EmployeeImageId)
            End If

            Try
                If transaction Is Nothing Then
                    Update = db.ExecuteNonQuery(command)
                Else
                    Update = db.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "DeleteMethod"
        ''' <summary>
        ''' Deletes a record from the h_EmployeeImage table by its primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal h_employeeimage As h_EmployeeImage) As Integer
            ' Passes Nothing as the transaction through the three-argument overload, which in turn
            ' supplies Nothing criteria so the row is matched by key.
            Delete = Delete(h_employeeimage, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the h_EmployeeImage table by its primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal h_employeeimage As h_EmployeeImage, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(h_employeeimage, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the h_EmployeeImage table by its primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal h_employeeimage As h_EmployeeImage, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(h_employeeimage, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records of the h_EmployeeImage table that match the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' The criteria overloads pass Nothing for the object. The full overload reads the
            ' object's key only when criteria is empty, so these overloads need non-empty
            ' criteria.
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes the records of the h_EmployeeImage table that match the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records of the h_EmployeeImage table that match the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Deletes records from the h_EmployeeImage table by primary key or by criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal h_employeeimage As h_EmployeeImage, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Full delete; returns the number of rows removed. Without criteria, the object's
            ' EmployeeImageId selects the row. With criteria, the text after "where" is used as
            ' written, and a condition matching many rows deletes all of them.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand

            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from h_EmployeeImage")
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where EmployeeImageId =  {0}", db.BuildParameterName("EmployeeImageId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            command = db.GetSqlStringCommand(sqlQuery.ToString())


            ' The key parameter exists only for the default where clause, matching the branch that
            ' put @EmployeeImageId in the text.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("EmployeeImageId"), DbType.Int32, h_employeeimage.EmployeeImageId)
            End If


            ' Follows the same connection ownership as Insert: the connection is closed here only
            ' when no transaction was passed in.
            Try
                If transaction Is Nothing Then
                    Delete = db.ExecuteNonQuery(command)
                Else
                    Delete = db.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If

            End Try
        End Function

#End Region

#Region "RetrieveMethod"
        ''' <summary>
        ''' Selects the records of the h_EmployeeImage table that match the criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_EmployeeImage)
            ' BuildList reads columns by name from the "select *" result, so the table must keep
            ' the seven column names it reads.
            Dim sqlQuery As String = "select * from h_EmployeeImage"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' When there is no transaction, Enterprise Library's ExecuteReader opens a
                ' connection tied to the reader, so closing the reader in Finally also releases
                ' that connection.
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                ' BuildList reads the whole reader before Finally closes it; any result that read
                ' the reader lazily would fail once the reader is closed.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' dataReader is still Nothing if ExecuteReader throws, which is why it is checked
                ' before Close.
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Selects multiple records from the h_EmployeeImage table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of h_EmployeeImage)
            ' Empty criteria leaves off the where clause, so every row of the table is returned.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Selects the records of the h_EmployeeImage table that match the criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_EmployeeImage)
            Return Retrieve(criteria, String.Empty)
        End Function

#End Region

#Region "RetrieveByKeyMethod"
        ''' <summary>
        ''' Selects a single record from the h_EmployeeImage table by its primary key.
        ''' </summary>

        Public Shared Function RetrieveByKey(ByVal employeeimageid As Integer, ByVal connectionStringName As String) As h_EmployeeImage
            ' The integer is formatted directly into the criteria text; for example, 42 yields
            ' "select * from h_EmployeeImage where EmployeeImageId = 42".
            Dim criteria As String = String.Format("EmployeeImageId = {0}", employeeimageid)
            Dim h_employeeimageList As List(Of h_EmployeeImage) = Retrieve(criteria, connectionStringName)
            ' Returns Nothing when no row matches. If several rows came back, only the first one
            ' returned by the reader would be used.
            If h_employeeimageList.Count = 0 Then
                Return Nothing
            End If
            Return h_employeeimageList(0)
        End Function


        ''' <summary>
        ''' Selects a single record from the h_EmployeeImage table by its primary key.
        ''' </summary>

        Public Shared Function RetrieveByKey(ByVal employeeimageid As Integer) As h_EmployeeImage
            Dim returnValue As h_EmployeeImage = RetrieveByKey(employeeimageid, String.Empty)
            Return returnValue
        End Function

#End Region

#Region "BuildListMethod"
        ''' <summary>
        ''' Creates one h_EmployeeImage per row and sets a property only when its column is not
        ''' DBNull, so NULL leaves a Nullable without a value and ImageFile as Nothing. The reader
        ''' is advanced to its end but not closed; Retrieve closes it.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_EmployeeImage)
            Dim h_employeeimageList As New List(Of h_EmployeeImage)
            While dataReader.Read()
                Dim employeeImage As New h_EmployeeImage()


                ' Columns are looked up by name on every row; a column missing from the result
                ' makes the indexer throw.
                If Not IsDBNull(dataReader("EmployeeImageId")) Then
                    employeeImage.EmployeeImageId = CInt(dataReader("EmployeeImageId"))
                End If

                If Not IsDBNull(dataReader("EmployeeId")) Then
                    employeeImage.EmployeeId = CInt(dataReader("EmployeeId"))
                End If

                If Not IsDBNull(dataReader("ImageFile")) Then
                    ' A binary column comes back as a Byte array, which CType casts directly
                    ' without copying it into another array.
                    employeeImage.ImageFile = CType(dataReader("ImageFile"), Byte())
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    employeeImage.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' CDate turns the provider's date value into a Date for the Nullable property.
                    employeeImage.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    employeeImage.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    employeeImage.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                h_employeeimageList.Add(employeeImage)
            End While
            Return h_employeeimageList
        End Function

#End Region


#Region "UtilityMethod"

        ''' <summary>
        ''' Returns Nothing for a table with no rows, not an empty list, so callers must check for
        ''' Nothing. Each public property is filled from the column of the same name, so the table
        ''' needs a column for every property. Column values are assigned as they are, without
        ''' conversion, so each column's type must fit its property; for example, a boxed Int32 fits
        ''' a Nullable(Of Integer) property.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_EmployeeImage)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim currentRow As DataRow
            Dim employeeImage As h_EmployeeImage
            Dim listOfObjects As List(Of h_EmployeeImage) = New List(Of h_EmployeeImage)()
            employeeImage = New h_EmployeeImage()
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim props As PropertyInfo() = employeeImage.GetType().GetProperties()
            Dim dataRowCount As Integer = 0
            While (dataRowCount < dt.Rows.Count)
                currentRow = dt.Rows(dataRowCount)
                employeeImage = New h_EmployeeImage()
                For Each prop As PropertyInfo In props
                    ' DBNull is turned into Nothing, so a Nullable property ends up without a
                    ' value instead of receiving DBNull.
                    If currentRow(prop.Name) Is DBNull.Value Then
                        prop.SetValue(employeeImage, Nothing, Nothing)
                    Else
                        prop.SetValue(employeeImage, currentRow(prop.Name), Nothing)
                    End If
                Next
                listOfObjects.Add(employeeImage)
                dataRowCount += 1
            End While
            employeeImage = Nothing
            props = Nothing
            Return listOfObjects
        End Function

        ''' <summary>
        ''' Returns Nothing for an empty list. The columns come from the public properties of the
        ''' first item's runtime type, and each later item is read through that same property list.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal h_employeeimageList As List(Of h_EmployeeImage)) As DataTable
            If h_employeeimageList.Count = 0 Then
                Return Nothing
            End If

            Dim props As PropertyInfo() = h_employeeimageList(0).GetType().GetProperties()

            Dim resultTable As DataTable = New DataTable()
            Dim propCount As Integer = 0
            While (propCount < props.Length)
                Dim [property] As PropertyInfo = props(propCount)
                ' DataColumn does not accept Nullable types, so the type argument is taken from
                ' the type's text. For example, "System.Nullable`1[System.Int32]" becomes
                ' "[System.Int32]", then "System.Int32" once the brackets are removed.
                ' Type.GetType then resolves that name without throwing and ignoring case.
                If [property].PropertyType.IsGenericType Then
                    resultTable.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic types such as Byte() or Integer are used as the column type
                    ' directly.
                    resultTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                propCount += 1
            End While
            Dim row As DataRow = Nothing
            propCount = 0
            ' propCount is reused here as the row index into the list.
            While (propCount < h_employeeimageList.Count)
                Dim employeeImage As h_EmployeeImage = h_employeeimageList(propCount)
                row = resultTable.NewRow()

                For Each [property] As PropertyInfo In props
                    ' A property that returns Nothing (a Nullable without a value or a missing
                    ' image) is stored as DBNull, which the DataRow requires for empty cells.
                    If [property].GetValue(employeeImage, Nothing) Is Nothing Then
                        row([property].Name) = DBNull.Value
                    Else
                        row([property].Name) = [property].GetValue(employeeImage, Nothing)
                    End If
                Next
                resultTable.Rows.Add(row)
                propCount += 1
            End While
            row = Nothing
            props = Nothing
            Return resultTable
        End Function

#End Region

    End Class
End Namespace
