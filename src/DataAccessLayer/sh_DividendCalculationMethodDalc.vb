#Region "Using"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Every member is Shared and the class holds no fields, so each call builds its own Database
    ''' from the connection string name it is given, or from ConfigManager.ConnectionStringName when
    ''' that name is null or empty. Each write method runs inside a caller's DbTransaction when one
    ''' is passed; otherwise it runs on its own and closes its connection afterwards.
    ''' </summary>
    Public Class sh_DividendCalculationMethodDalc

#Region "AdFramework Generated Methods"

#Region "Insert Method"

        ''' <summary>
        ''' Every Insert overload forwards to the four-argument form. Overloads without a ByRef id
        ''' pass Nothing into that slot, so the generated key is computed but thrown away.
        ''' </summary>
        Public Shared Sub Insert(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod)

            Insert(sh_dividendcalculationmethod, Nothing, String.Empty, Nothing)

        End Sub

        Public Shared Sub Insert(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal connectionStringName As String)


            Insert(sh_dividendcalculationmethod, Nothing, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' The caller gets the new identity value through the ByRef argument; the entity's
        ''' DividendCalculationMethodId property is not set by the insert.
        ''' </summary>
        Public Shared Sub Insert(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByRef DividendCalculationMethodId As Integer)

            Insert(sh_dividendcalculationmethod, Nothing, String.Empty, DividendCalculationMethodId)

        End Sub

        Public Shared Sub Insert(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal connectionStringName As String, ByRef DividendCalculationMethodId As Integer)

            Insert(sh_dividendcalculationmethod, Nothing, connectionStringName, DividendCalculationMethodId)

        End Sub

        ''' <summary>
        ''' Passing a transaction makes the insert part of the caller's unit of work; the connection
        ''' then stays open for the caller to commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal transaction As DbTransaction, ByRef DividendCalculationMethodId As Integer)


            Insert(sh_dividendcalculationmethod, transaction, String.Empty, DividendCalculationMethodId)

        End Sub

        Public Shared Sub Insert(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal transaction As DbTransaction, ByVal connectionStringName As String)


            Insert(sh_dividendcalculationmethod, transaction, connectionStringName, Nothing)

        End Sub

        Public Shared Sub Insert(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal transaction As DbTransaction)


            Insert(sh_dividendcalculationmethod, transaction, String.Empty, Nothing)

        End Sub

        ''' <summary>
        ''' The INSERT and the identity query go to the server as one batch. ExecuteScalar then
        ''' returns the key of the row just added, which is written to the ByRef argument.
        ''' </summary>
        Public Shared Sub Insert(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DividendCalculationMethodId As Integer)

            Dim db As Database

            ' A null or empty name falls back to the application's configured default connection
            ' string name.
            If String.IsNullOrEmpty(connectionStringName) Then

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else

                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If

            Dim command As DbCommand

            Dim sqlQuery As New StringBuilder


            ' DividendCalculationMethodId is left out of the column list because the database
            ' generates it as an identity.
            sqlQuery.Append("insert into sh_DividendCalculationMethod(")

            sqlQuery.Append("[FinancialYearId], [DividendPercentage], [Method]")

            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix. On SQL Server, for example,
            ' FinancialYearId becomes @FinancialYearId, and the same call is used again when the
            ' parameter is added so the two names match.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("FinancialYearId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("DividendPercentage"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Method"))
            sqlQuery.Append(")")

            ' scope_identity() returns the identity created in this batch's own scope, so an
            ' identity produced by a trigger on the table does not take its place.
            sqlQuery.Append(" select scope_identity()")

            command = db.GetSqlStringCommand(sqlQuery.ToString())

            Dim valueObj As Object

            ' A property with no value is sent as DBNull and the column is stored as NULL. Insert
            ' gives Integer.MinValue no special meaning and stores it as given.
            If sh_dividendcalculationmethod.FinancialYearId.HasValue Then

                valueObj = sh_dividendcalculationmethod.FinancialYearId

            Else

                valueObj = DBNull.Value

            End If

            db.AddInParameter(command, db.BuildParameterName("FinancialYearId"), DbType.Int32, valueObj)

            If sh_dividendcalculationmethod.DividendPercentage.HasValue Then

                valueObj = sh_dividendcalculationmethod.DividendPercentage

            Else

                valueObj = DBNull.Value

            End If

            ' DividendPercentage is sent as Int32, so only whole percentages can be stored.
            db.AddInParameter(command, db.BuildParameterName("DividendPercentage"), DbType.Int32, valueObj)

            If sh_dividendcalculationmethod.Method.HasValue Then

                valueObj = sh_dividendcalculationmethod.Method

            Else

                valueObj = DBNull.Value

            End If

            db.AddInParameter(command, db.BuildParameterName("Method"), DbType.Boolean, valueObj)

            Try

                If transaction Is Nothing Then

                    ' scope_identity() comes back as a Decimal, and CType turns it into an
                    ' Integer; for example 42D becomes 42.
                    DividendCalculationMethodId = CType(db.ExecuteScalar(command), Integer)

                Else

                    DividendCalculationMethodId = CType(db.ExecuteScalar(command, transaction), Integer)

                End If

            Catch e As Exception

                Throw (e)

            Finally

                ' The connection is closed here only when no transaction was supplied, because a
                ' transaction's connection belongs to the caller until commit or rollback.
                If transaction Is Nothing Then

                    If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then

                        command.Connection.Close()

                    End If

                End If

            End Try

        End Sub

#End Region

#Region "Update Method"


        ''' <summary>
        ''' Overloads without criteria update the single row whose key is the entity's
        ''' DividendCalculationMethodId. Overloads with criteria update every row the criteria
        ''' match.
        ''' </summary>
        Public Shared Function Update(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod) As Integer

            Return Update(sh_dividendcalculationmethod, Nothing, Nothing, String.Empty)

        End Function

        Public Shared Function Update(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal transaction As DbTransaction) As Integer

            Return Update(sh_dividendcalculationmethod, Nothing, transaction, String.Empty)

        End Function

        Public Shared Function Update(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Update(sh_dividendcalculationmethod, Nothing, transaction, connectionStringName)

        End Function

        Public Shared Function Update(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal criteria As String) As Integer

            Return Update(sh_dividendcalculationmethod, criteria, Nothing, String.Empty)

        End Function

        Public Shared Function Update(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Update(sh_dividendcalculationmethod, criteria, Nothing, connectionStringName)

        End Function

        Public Shared Function Update(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Update(sh_dividendcalculationmethod, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' The SET list holds only properties that have a value, so a property left as Nothing
        ''' means "leave this column unchanged", not "set it to NULL". The method returns the number
        ''' of rows the server reports as changed.
        ''' </summary>
        Public Shared Function Update(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else

                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If

            Dim command As DbCommand

            Dim sqlQuery As New StringBuilder


            If sh_dividendcalculationmethod.FinancialYearId.HasValue Then

                ' The SET list is assigned before the update prefix is added, so an empty builder
                ' means no column has been written yet and no comma is needed. For example, with
                ' only DividendPercentage and Method set, the result is "DividendPercentage =
                ' @DividendPercentage, Method = @Method".
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")

                End If

                sqlQuery.AppendFormat("FinancialYearId = {0}", db.BuildParameterName("FinancialYearId"))

            End If

            If sh_dividendcalculationmethod.DividendPercentage.HasValue Then

                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")

                End If

                sqlQuery.AppendFormat("DividendPercentage = {0}", db.BuildParameterName("DividendPercentage"))

            End If

            If sh_dividendcalculationmethod.Method.HasValue Then

                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")

                End If

                sqlQuery.AppendFormat("Method = {0}", db.BuildParameterName("Method"))

            End If

            ' When no property has a value, nothing is sent to the database and 0 is returned, the
            ' same result as an update that matched no rows.
            If sqlQuery.Length = 0 Then

                Return 0

            End If

            ' Criteria, when given, replace the key filter completely. They are inserted as raw
            ' SQL text, and the entity's own key is then ignored.
            If String.IsNullOrEmpty(criteria) Then

                sqlQuery.AppendFormat("  where  DividendCalculationMethodId = {0}", db.BuildParameterName("DividendCalculationMethodId"))

            Else

                sqlQuery.AppendFormat(" where {0}", criteria)

            End If

            ' The "update ... set" prefix is added last, because the comma checks above depend on
            ' the builder starting empty.
            sqlQuery.Insert(0, "update sh_DividendCalculationMethod set ")

            command = db.GetSqlStringCommand(sqlQuery.ToString())

            If sh_dividendcalculationmethod.FinancialYearId.HasValue Then

                ' Integer.MinValue is the way to clear this column: a property with no value is
                ' skipped, so MinValue is what turns into a NULL write. DividendPercentage follows
                ' the same rule.
                If sh_dividendcalculationmethod.FinancialYearId.Value = Integer.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
                Else

                    db.AddInParameter(command, db.BuildParameterName("FinancialYearId"), DbType.Int32, sh_dividendcalculationmethod.FinancialYearId)


                End If

            End If

            If sh_dividendcalculationmethod.DividendPercentage.HasValue Then

                If sh_dividendcalculationmethod.DividendPercentage.Value = Integer.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("DividendPercentage"), DbType.Int32, DBNull.Value)
                Else

                    db.AddInParameter(command, db.BuildParameterName("DividendPercentage"), DbType.Int32, sh_dividendcalculationmethod.DividendPercentage)


                End If

            End If

            ' Method has no value that means "clear", so Update can change it between True and
            ' False but cannot set it back to NULL.
            If sh_dividendcalculationmethod.Method.HasValue Then

                db.AddInParameter(command, db.BuildParameterName("Method"), DbType.Boolean, sh_dividendcalculationmethod.Method)

            End If

            If String.IsNullOrEmpty(criteria) Then

                ' The key parameter is added only when the key filter was used, so the parameters
                ' always match the placeholders in the SQL text.
                db.AddInParameter(command, db.BuildParameterName("DividendCalculationMethodId"), DbType.Int32, sh_dividendcalculationmethod.DividendCalculationMethodId)

            End If

            Try

                If transaction Is Nothing Then

                    ' ExecuteNonQuery returns the number of rows affected; 0 means the key or
                    ' criteria matched nothing.
                    Return db.ExecuteNonQuery(command)

                Else

                    Return db.ExecuteNonQuery(command, transaction)

                End If

            Catch ex As Exception

                Throw (ex)

            Finally

                If transaction Is Nothing Then

                    If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then

                        command.Connection.Close()

                    End If

                End If


            End Try

        End Function

#End Region

#Region "Delete Methods"


        ''' <summary>
        ''' Overloads that take an entity delete by its key. Overloads that take only criteria pass
        ''' Nothing as the entity and delete every row the criteria match.
        ''' </summary>
        Public Shared Function Delete(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod) As Integer

            Return Delete(sh_dividendcalculationmethod, Nothing, Nothing, String.Empty)

        End Function

        Public Shared Function Delete(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal transaction As DbTransaction) As Integer

            Return Delete(sh_dividendcalculationmethod, Nothing, transaction, String.Empty)

        End Function

        Public Shared Function Delete(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Delete(sh_dividendcalculationmethod, Nothing, transaction, connectionStringName)

        End Function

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
        ''' When criteria is empty, the entity must be given, because its
        ''' DividendCalculationMethodId is read for the key parameter.
        ''' </summary>
        Public Shared Function Delete(ByVal sh_dividendcalculationmethod As sh_DividendCalculationMethod, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else

                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If

            Dim command As DbCommand

            Dim sqlQuery As New StringBuilder

            sqlQuery.AppendFormat("delete from sh_DividendCalculationMethod")

            If String.IsNullOrEmpty(criteria) Then

                sqlQuery.AppendFormat(" where DividendCalculationMethodId =  {0}", db.BuildParameterName("DividendCalculationMethodId"))

            Else

                ' The criteria go straight into the WHERE clause. For example, "FinancialYearId =
                ' 3" produces "delete from sh_DividendCalculationMethod where FinancialYearId = 3"
                ' and removes every row for that year.
                sqlQuery.AppendFormat(" where {0}", criteria)

            End If

            command = db.GetSqlStringCommand(sqlQuery.ToString())

            If String.IsNullOrEmpty(criteria) Then

                db.AddInParameter(command, db.BuildParameterName("DividendCalculationMethodId"), DbType.Int32, sh_dividendcalculationmethod.DividendCalculationMethodId)

            End If

            Try

                If transaction Is Nothing Then

                    Return db.ExecuteNonQuery(command)

                Else

                    Return db.ExecuteNonQuery(command, transaction)

                End If

            Catch ex As Exception

                Throw (ex)

            Finally

                If transaction Is Nothing Then

                    If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then

                        command.Connection.Close()

                    End If

                End If

            End Try

        End Function

#End Region

#Region "Begin Retrieve Methods"


        ''' <summary>
        ''' With no criteria the query has no WHERE clause and returns every row in the table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of sh_DividendCalculationMethod)

            Return Retrieve(String.Empty, String.Empty)

        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of sh_DividendCalculationMethod)

            Return Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        ''' Criteria are added as literal SQL with no parameters, so the caller must format any
        ''' values into the string, as RetrieveByKey does.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sh_DividendCalculationMethod)

            Dim sqlQuery As String = "select * from sh_DividendCalculationMethod"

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
                ' The reader is closed in Finally whether the read succeeds or fails.
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                ' BuildList reads the whole result into the list before Finally closes the reader,
                ' so the list that is returned does not depend on the reader.
                Return BuildList(dataReader)

            Catch ex As Exception

                Throw (ex)

            Finally

                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then

                    dataReader.Close()

                End If

            End Try

        End Function

        Public Shared Function RetrieveByKey(ByVal dividendcalculationmethodid As Integer) As sh_DividendCalculationMethod

            Return RetrieveByKey(dividendcalculationmethodid, String.Empty)

        End Function

        Public Shared Function RetrieveByKey(ByVal dividendcalculationmethodid As Integer, ByVal connectionStringName As String) As sh_DividendCalculationMethod

            ' The integer key is formatted into criteria text; for example, 7 becomes
            ' "DividendCalculationMethodId = 7".
            Dim genericList As List(Of sh_DividendCalculationMethod) = Retrieve(String.Format("DividendCalculationMethodId = {0}", dividendcalculationmethodid), connectionStringName)

            ' A missing key gives Nothing instead of raising an error, so callers must check the
            ' result.
            If genericList.Count = 0 Then

                Return Nothing

            End If

            Return genericList(0)

        End Function

#End Region

        ''' <summary>
        ''' Columns are read by name, so the query must return all four columns, which select *
        ''' does. A column that holds NULL leaves its property as Nothing on the new item.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sh_DividendCalculationMethod)

            Dim genericList As New List(Of sh_DividendCalculationMethod)
            Dim item As sh_DividendCalculationMethod

            While dataReader.Read()

                item = New sh_DividendCalculationMethod

                ' The reader gives back Object values, and each is converted implicitly to the
                ' property's nullable type when assigned.
                If Not IsDBNull(dataReader("DividendCalculationMethodId")) Then item.DividendCalculationMethodId = dataReader("DividendCalculationMethodId")
                If Not IsDBNull(dataReader("FinancialYearId")) Then item.FinancialYearId = dataReader("FinancialYearId")
                If Not IsDBNull(dataReader("DividendPercentage")) Then item.DividendPercentage = dataReader("DividendPercentage")
                If Not IsDBNull(dataReader("Method")) Then item.Method = dataReader("Method")


                genericList.Add(item)

            End While

            Return genericList

        End Function

#End Region

#Region "AdFramework Public Methods"

        ' This method converts datatable to List
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sh_DividendCalculationMethod)

            ' An empty table returns Nothing instead of an empty list, so callers must check for
            ' Nothing as well as for an empty list.
            If dt.Rows.Count = 0 Then

                Return Nothing

            End If

            Dim genericList As New List(Of sh_DividendCalculationMethod)

            Dim item As New sh_DividendCalculationMethod
            ' The property list is read once from a spare instance and reused for every row. Each
            ' public property needs a table column of the same name, or row(name) throws.
            Dim listOfProperties As Reflection.PropertyInfo() = item.GetType().GetProperties()
            Dim row As DataRow

            For dataRowIndex As Integer = 0 To dt.Rows.Count - 1

                row = dt.Rows(dataRowIndex)
                item = New sh_DividendCalculationMethod

                For listOfPropertiesIndex As Integer = 0 To listOfProperties.Length - 1

                    ' DBNull turns into Nothing, which leaves the nullable property without a
                    ' value, the same result BuildList gives for a NULL column.
                    If row(listOfProperties(listOfPropertiesIndex).Name) Is DBNull.Value Then

                        listOfProperties(listOfPropertiesIndex).SetValue(item, Nothing, Nothing)

                    Else

                        listOfProperties(listOfPropertiesIndex).SetValue(item, row(listOfProperties(listOfPropertiesIndex).Name), Nothing)

                    End If

                Next

                genericList.Add(item)

            Next

            item = Nothing
            listOfProperties = Nothing

            Return genericList

        End Function

        ' This method converts list to Datatable
        Public Shared Function ToDataTable(ByVal sh_dividendcalculationmethodList As List(Of sh_DividendCalculationMethod)) As DataTable

            ' An empty list returns Nothing, because the column types are taken from the list's
            ' first element.
            If sh_dividendcalculationmethodList.Count = 0 Then

                Return Nothing

            End If

            Dim listOfProperties As Reflection.PropertyInfo() = sh_dividendcalculationmethodList(0).GetType().GetProperties()
            Dim table As DataTable = New DataTable()
            Dim i As Integer = 0

            Do While (i < listOfProperties.Length)
                Dim prop As Reflection.PropertyInfo = listOfProperties(i)

                ' DataColumn does not accept Nullable types, so the inner type is taken from the
                ' type name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and has
                ' its brackets removed, leaving "System.Int32", which Type.GetType resolves
                ' without throwing and ignoring case.
                If (prop.PropertyType.IsGenericType) Then

                    table.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

                Else

                    table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))

                End If

                i += 1
            Loop

            i = 0

            Do While i < sh_dividendcalculationmethodList.Count

                Dim item As sh_DividendCalculationMethod = sh_dividendcalculationmethodList(i)
                Dim row As DataRow = table.NewRow()

                For j As Integer = 0 To listOfProperties.Length - 1

                    ' A property with no value is stored as DBNull.Value, which ToListOfObjects
                    ' turns back into Nothing.
                    If listOfProperties(j).GetValue(item, Nothing) Is Nothing Then

                        row(listOfProperties(j).Name) = DBNull.Value

                    Else

                        row(listOfProperties(j).Name) = listOfProperties(j).GetValue(item, Nothing)

                    End If

                    Next

                    table.Rows.Add(row)
                    row = Nothing
                    i = (i + 1)
            Loop

            listOfProperties = Nothing

            Return (table)

        End Function

#End Region

    End Class

End Namespace
