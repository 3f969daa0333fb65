' Maps x_Denomination objects to and from rows of the x_Denomination table using shared methods
' that build SQL text with named parameters and run it through an Enterprise Library Database.
' Each public Insert, Update, Delete, Retrieve and RetrieveByKey overload fills in defaults and
' forwards to one full overload. That overload resolves the database from the given connection
' string name or, when the name is empty, from ConfigManager.ConnectionStringName. Without a
' transaction each call stands alone and closes any connection the command still holds open; with
' one, the command joins that transaction and the caller keeps the connection. Rows read back pass
' through BuildList, and two reflection helpers convert between lists of these objects and
' DataTables.
#Region "Namespace"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports System.Reflection

Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Holds no fields and every member is Shared, so calls share nothing except a transaction or
    ''' connection string name the caller passes in.
    ''' </summary>
    Public Class x_DenominationDalc

#Region "Insert Overloads"

        ''' <summary>
        ''' The short Insert overloads differ only in which of transaction, connection string name
        ''' and output key they accept; a missing transaction becomes Nothing, a missing name
        ''' becomes String.Empty, and a missing key becomes a local, so callers of this form never
        ''' see the new key.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_denomination As x_Denomination)
            Dim DenominationId As Integer = 0
            Insert(x_denomination, Nothing, String.Empty, DenominationId)
        End Sub

        Public Shared Sub Insert(ByVal x_denomination As x_Denomination, ByVal connectionStringName As String)
            Dim DenominationId As Integer = 0
            Insert(x_denomination, Nothing, connectionStringName, DenominationId)
        End Sub

        ''' <summary>
        ''' The caller's variable is passed on ByRef, so the key produced by the full overload lands
        ''' directly in it.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_denomination As x_Denomination, ByRef DenominationId As Integer)
            Insert(x_denomination, Nothing, String.Empty, DenominationId)
        End Sub

        Public Shared Sub Insert(ByVal x_denomination As x_Denomination, ByVal connectionStringName As String, ByRef DenominationId As Integer)
            Insert(x_denomination, Nothing, connectionStringName, DenominationId)
        End Sub

        Public Shared Sub Insert(ByVal x_denomination As x_Denomination, ByVal transaction As DbTransaction, ByRef DenominationId As Integer)
            Insert(x_denomination, transaction, String.Empty, DenominationId)
        End Sub

        Public Shared Sub Insert(ByVal x_denomination As x_Denomination, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim DenominationId As Integer = 0
            Insert(x_denomination, transaction, connectionStringName, DenominationId)
        End Sub

        Public Shared Sub Insert(ByVal x_denomination As x_Denomination, ByVal transaction As DbTransaction)
            Dim DenominationId As Integer = 0
            Insert(x_denomination, transaction, String.Empty, DenominationId)
        End Sub

        ''' <summary>
        ''' Writes the seven data columns in one batch and reads the new key back in the same round
        ''' trip. DenominationId is left to the database, and DenominationValue is never written,
        ''' though BuildList reads it. On SQL Server, scope_identity() returns the identity created
        ''' in the current scope, so inserts made by triggers or other sessions do not change the
        ''' value handed back in DenominationId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_denomination As x_Denomination, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DenominationId As Integer)
            Dim db As Database

            ' An empty or Nothing name falls back to the configured default; passing String.Empty
            ' is how the shorter overloads ask for that default.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As StringBuilder
            Dim returnValue As Object

            sqlQuery = New StringBuilder()

            sqlQuery.Append("insert into x_Denomination(")
            sqlQuery.Append("[Denomination], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Factor], [DenominationUnitId]")
            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's prefix, for example @Denomination on SQL
            ' Server. The same call names each parameter when it is added below, so the
            ' placeholders in the text and the parameters always match.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("Denomination"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Factor"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("DenominationUnitId"))
            sqlQuery.Append(")")
            ' Appended to the same batch so ExecuteScalar returns the new identity from the same
            ' command and connection, with no second query.
            sqlQuery.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Insert turns Nothing and DateTime.MinValue into NULL. Any other MinValue sentinel,
            ' which Update treats as NULL, is written here as the value itself.
            If x_denomination.Denomination IsNot Nothing Then
                returnValue = x_denomination.Denomination
            Else
                returnValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Denomination"), DbType.Int32, returnValue)

            If x_denomination.CreatedBy IsNot Nothing Then
                returnValue = x_denomination.CreatedBy
            Else
                returnValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, returnValue)

            ' AndAlso short-circuits, so .Value is read only when CreatedOn holds a value; a
            ' CreatedOn of Nothing or of DateTime.MinValue both go in as NULL.
            If x_denomination.CreatedOn IsNot Nothing AndAlso x_denomination.CreatedOn.Value <> DateTime.MinValue Then
                returnValue = x_denomination.CreatedOn
            Else
                returnValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, returnValue)

            If x_denomination.LastModifiedBy IsNot Nothing Then
                returnValue = x_denomination.LastModifiedBy
            Else
                returnValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, returnValue)

            If x_denomination.LastModifiedOn IsNot Nothing AndAlso x_denomination.LastModifiedOn.Value <> DateTime.MinValue Then
                returnValue = x_denomination.LastModifiedOn
            Else
                returnValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, returnValue)

            If x_denomination.Factor IsNot Nothing Then
                returnValue = x_denomination.Factor
            Else
                returnValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Factor"), DbType.Decimal, returnValue)

            If x_denomination.DenominationUnitId IsNot Nothing Then
                returnValue = x_denomination.DenominationUnitId
            Else
                returnValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("DenominationUnitId"), DbType.Int32, returnValue)

            ' Without a transaction the library supplies the connection; with one, the command
            ' runs on the transaction's connection, and commit or rollback stays with the caller.
            Try
                If transaction Is Nothing Then
                    ' CInt converts the scalar, which arrives as a Decimal from scope_identity();
                    ' a value of 42 comes back here as the Integer 42.
                    DenominationId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    DenominationId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes a connection only when no transaction was given and the command still
                ' holds one open. A transaction's connection is left open because the caller still
                ' needs it to commit or roll back.
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Sub

#End Region

#Region "Update Overloads"

        ''' <summary>
        ''' Overloads without a criteria parameter pass Nothing for it, which makes the full
        ''' overload match the row on the object's DenominationId.
        ''' </summary>
        Public Shared Function Update(ByVal x_denomination As x_Denomination) As Integer
            Update = Update(x_denomination, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_denomination As x_Denomination, ByVal transaction As DbTransaction) As Integer
            Update = Update(x_denomination, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_denomination As x_Denomination, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(x_denomination, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_denomination As x_Denomination, ByVal criteria As String) As Integer
            Update = Update(x_denomination, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_denomination As x_Denomination, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(x_denomination, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_denomination As x_Denomination, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(x_denomination, criteria, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_denomination As x_Denomination, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            ' Unlike Insert, a property that is Nothing is left out of the statement entirely
            ' rather than written as NULL.
            If x_denomination.Denomination IsNot Nothing Then
                ' A separator goes in only once the builder already holds a clause, so the list
                ' never starts with a comma; with Denomination and Factor set it reads
                ' Denomination = @Denomination, Factor = @Factor.
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Denomination = {0}", db.BuildParameterName("Denomination"))
            End If

            If x_denomination.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_denomination.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_denomination.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_denomination.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If x_denomination.Factor IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Factor = {0}", db.BuildParameterName("Factor"))
            End If

            If x_denomination.DenominationUnitId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("DenominationUnitId = {0}", db.BuildParameterName("DenominationUnitId"))
            End If

            ' With no property set there is nothing to change, so no statement is sent.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' Without criteria the row is chosen by the object's DenominationId. With criteria the
            ' text becomes the whole WHERE condition and DenominationId is ignored, so a single
            ' call can change many rows with the same values.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  DenominationId = {0}", db.BuildParameterName("DenominationId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            ' The update prefix goes in only after the empty check above, because that check
            ' counts on the builder holding nothing but SET clauses.
            sqlQuery.Insert(0, "update x_Denomination set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' The parameters are added under the same conditions that added each clause, so every
            ' placeholder in the text gets exactly one parameter and no unused ones are added.
            If x_denomination.Denomination IsNot Nothing Then
                ' Because Nothing already means leave the column alone, Integer.MinValue is the
                ' only way to ask this method to set Denomination to NULL.
                If x_denomination.Denomination.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Denomination"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Denomination"), DbType.Int32, x_denomination.Denomination)
                End If
            End If

            If x_denomination.CreatedBy IsNot Nothing Then
                If x_denomination.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_denomination.CreatedBy)
                End If
            End If

            If x_denomination.CreatedOn IsNot Nothing Then
                ' DateTime.MinValue plays the same role for dates; any other date, including one
                ' close to MinValue, is written as given.
                If x_denomination.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_denomination.CreatedOn)
                End If
            End If

            If x_denomination.LastModifiedBy IsNot Nothing Then
                If x_denomination.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_denomination.LastModifiedBy)
                End If
            End If

            If x_denomination.LastModifiedOn IsNot Nothing Then
                If x_denomination.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_denomination.LastModifiedOn)
                End If
            End If

            If x_denomination.Factor IsNot Nothing Then
                ' Decimal.MinValue is the NULL sentinel for Factor here, while Insert writes that
                ' same number unchanged.
                If x_denomination.Factor.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Factor"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Factor"), DbType.Decimal, x_denomination.Factor)
                End If
            End If

            If x_denomination.DenominationUnitId IsNot Nothing Then
                If x_denomination.DenominationUnitId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DenominationUnitId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DenominationUnitId"), DbType.Int32, x_denomination.DenominationUnitId)
                End If
            End If

            ' The key parameter is added only when the WHERE clause contains its placeholder; with
            ' criteria there is no such placeholder to fill.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, x_denomination.DenominationId)
            End If

            Try
                ' The Finally block runs before the row count reaches the caller, so the
                ' connection check happens on every path out of this method.
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Function

#End Region

#Region "Delete Overloads"

        ''' <summary>
        ''' Overloads that take an object delete by its DenominationId. Those that take criteria
        ''' pass Nothing for the object, which the full overload accepts because it reads the object
        ''' only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal x_denomination As x_Denomination) As Integer
            Delete = Delete(x_denomination, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_denomination As x_Denomination, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(x_denomination, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_denomination As x_Denomination, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(x_denomination, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes one row by key or every row matching a condition written by the caller, and
        ''' returns the number of rows removed. With empty criteria x_denomination must not be
        ''' Nothing, since its DenominationId fills the key parameter. With criteria such as Factor
        ''' = 0, every row with that factor is removed and the object is never touched.
        ''' </summary>
        Public Shared Function Delete(ByVal x_denomination As x_Denomination, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            sqlQuery.AppendFormat("delete from x_Denomination")

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where DenominationId =  {0}", db.BuildParameterName("DenominationId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Mirrors the WHERE choice above: the key parameter exists only when the text refers
            ' to it.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, x_denomination.DenominationId)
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
                ' Same rule as Insert: only a connection this call did not get from the caller's
                ' transaction is closed here.
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Runs select * and appends criteria as the WHERE text, so criteria must be a complete SQL
        ''' condition written in the table's own column names; an empty one returns every row. The
        ''' reader goes to BuildList, which reads it to the end. An empty result gives an empty
        ''' list, never Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_Denomination)

            Dim db As Database

            ' select * matters here because BuildList reads columns by name, including
            ' DenominationValue, so the query must return every column it reads.
            Dim sqlQuery As String = "select * from x_Denomination"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing

            Try
                ' BuildList takes a DbDataReader, so the library's IDataReader is cast to that
                ' type before it is handed over.
                reader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Retrieve = BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                ' reader is still Nothing if ExecuteReader threw, so it is checked before use; the
                ' reader is closed whether the mapping succeeded or failed.
                If Not reader Is Nothing Then
                    If Not reader.IsClosed Then
                        reader.Close()
                    End If
                End If
            End Try

        End Function

        Public Shared Function Retrieve() As List(Of x_Denomination)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function


        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_Denomination)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the integer key into a criteria string, for example 15 gives DenominationId =
        ''' 15, and returns the first matching object, or Nothing when no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal denominationid As Integer, ByVal connectionStringName As String) As x_Denomination
            Dim x_denominationList As List(Of x_Denomination) = Retrieve(String.Format("DenominationId = {0}", denominationid), connectionStringName)

            If x_denominationList.Count = 0 Then
                RetrieveByKey = Nothing
            Else
                RetrieveByKey = x_denominationList.Item(0)
            End If

        End Function

        Public Shared Function RetrieveByKey(ByVal denominationid As Integer) As x_Denomination
            RetrieveByKey = RetrieveByKey(denominationid, String.Empty)
        End Function

        ''' <summary>
        ''' Maps each row to a new x_Denomination by column name, setting a property only when its
        ''' column is not NULL; a NULL leaves the property as a new x_Denomination holds it. The
        ''' reader must return every column named here, including DenominationValue, which Insert
        ''' and Update never write. The list keeps the order in which the reader returns the rows.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_Denomination)

            Dim x_denominationList As List(Of x_Denomination) = New List(Of x_Denomination)

            ' Read advances one row per pass and returns False after the last, so the reader is
            ' fully consumed when this loop ends.
            While dataReader.Read()
                Dim x_denomination As x_Denomination = New x_Denomination()
                If Not IsDBNull(dataReader("DenominationId")) Then
                    x_denomination.DenominationId = CInt(dataReader("DenominationId"))
                End If
                If Not IsDBNull(dataReader("Denomination")) Then
                    x_denomination.Denomination = CInt(dataReader("Denomination"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_denomination.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_denomination.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_denomination.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_denomination.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If Not IsDBNull(dataReader("Factor")) Then
                    x_denomination.Factor = CDec(dataReader("Factor"))
                End If
                If Not IsDBNull(dataReader("DenominationValue")) Then
                    x_denomination.DenominationValue = CDec(dataReader("DenominationValue"))
                End If
                If Not IsDBNull(dataReader("DenominationUnitId")) Then
                    x_denomination.DenominationUnitId = CInt(dataReader("DenominationUnitId"))
                End If
                x_denominationList.Add(x_denomination)
            End While

            BuildList = x_denominationList

        End Function

#End Region

#Region "ToObject / ToDataTable Methods"

        ''' <summary>
        ''' Copies each DataRow into a new x_Denomination by matching every public property to a
        ''' column of the same name, so the table needs a column for each property or row(name)
        ''' throws. DBNull is passed to SetValue as Nothing, and any other value is passed as it is,
        ''' so each column's type has to suit its property. A table with no rows returns Nothing,
        ''' not an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_Denomination)

            If dt.Rows.Count = 0 Then Return Nothing

            Dim x_denominationList As List(Of x_Denomination) = New List(Of x_Denomination)

            ' This first instance is used only to read the property list once; each row gets its
            ' own new instance inside the loop.
            Dim x_denomination As x_Denomination = New x_Denomination()
            Dim properties As PropertyInfo() = x_denomination.GetType().GetProperties()
            Dim row As DataRow
            Dim i As Integer = 0
            Dim columnProperty As PropertyInfo

            While i < dt.Rows.Count

                row = dt.Rows(i)

                x_denomination = New x_Denomination()

                ' The property list comes from x_Denomination's type, not from the table, so extra
                ' columns in the table are simply ignored.
                For Each columnProperty In properties
                    If row(columnProperty.Name) Is DBNull.Value Then
                        columnProperty.SetValue(x_denomination, Nothing, Nothing)
                    Else
                        columnProperty.SetValue(x_denomination, row(columnProperty.Name), Nothing)
                    End If
                Next columnProperty

                x_denominationList.Add(x_denomination)

                i += 1
            End While

            x_denomination = Nothing
            properties = Nothing

            Return x_denominationList

        End Function

        ''' <summary>
        ''' Builds one column per public property and one row per item, in list order, writing
        ''' DBNull for properties that are Nothing. Column types come from the first item's type, so
        ''' every item should share that type. An empty list returns Nothing, which callers need to
        ''' check before using the table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_denominationList As List(Of x_Denomination)) As DataTable

            If x_denominationList.Count = 0 Then Return Nothing

            Dim dt As DataTable
            Dim i As Integer
            Dim properties As PropertyInfo() = x_denominationList.Item(0).[GetType]().GetProperties()
            Dim row As DataRow
            Dim x_denomination As x_Denomination
            Dim x_denominationProperty As PropertyInfo
            Dim columnType As Type

            dt = New DataTable()

            i = 0
            While i < properties.Length
                x_denominationProperty = properties(i)
                ' DataColumn cannot be typed as Nullable(Of T), so for generic property types the
                ' underlying type argument is pulled out of the type's name and used instead.
                If x_denominationProperty.PropertyType.IsGenericType Then
                    ' For Nullable(Of Integer), ToString gives System.Nullable`1[System.Int32];
                    ' taking the text from the first [ and stripping the brackets leaves
                    ' System.Int32. Type.GetType then resolves it without throwing and ignoring
                    ' case. A bare name like this is found only in the calling assembly or the
                    ' core library, which covers the primitive types held by Nullable.
                    columnType = Type.GetType(x_denominationProperty.PropertyType.ToString().Substring(x_denominationProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)
                    dt.Columns.Add(New DataColumn(x_denominationProperty.Name, columnType))
                Else
                    dt.Columns.Add(New DataColumn(x_denominationProperty.Name, x_denominationProperty.PropertyType))
                End If
                i += 1
            End While

            i = 0
            While i < x_denominationList.Count

                x_denomination = x_denominationList.Item(i)

                row = dt.NewRow()

                For Each x_denominationProperty In properties
                    ' A Nothing value, including an unset Nullable, is stored as DBNull, so
                    ' ToListOfObjects turns that cell back into Nothing.
                    If x_denominationProperty.GetValue(x_denomination, Nothing) Is Nothing Then
                        row(x_denominationProperty.Name) = DBNull.Value
                    Else
                        row(x_denominationProperty.Name) = x_denominationProperty.GetValue(x_denomination, Nothing)
                    End If
                Next x_denominationProperty

                ' NewRow only creates a row with the table's schema; the row becomes part of the
                ' table when Add is called here.
                dt.Rows.Add(row)

                i += 1
            End While

            properties = Nothing
            row = Nothing

            Return dt

        End Function

#End Region

    End Class
End Namespace
