Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer

    ''' <summary>
    ''' Static data access for the g_BudgetCategory table, covering insert, update, delete, retrieve
    ''' and conversion to and from DataTable; every public overload of an operation forwards to the
    ''' one full-signature worker for that operation, which fills in defaults for the missing
    ''' transaction, criteria or connection name.
    ''' </summary>
    Public Class g_BudgetCategoryDalc

#Region "Insert Methods"

        ''' <summary>
        ''' Uses the default connection and no transaction, and the generated key is discarded
        ''' because the local BudgetCategoryId is never returned to the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory)
            Dim BudgetCategoryId As Integer = 0
            Insert(g_budgetcategory, Nothing, String.Empty, BudgetCategoryId)
        End Sub

        Public Shared Sub Insert(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, connectionStringName As String)
            Dim BudgetCategoryId As Integer = 0
            Insert(g_budgetcategory, Nothing, connectionStringName, BudgetCategoryId)
        End Sub

        ''' <summary>
        ''' The new identity value is written back through the ByRef argument once the insert
        ''' succeeds.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, ByRef BudgetCategoryId As Integer)
            Insert(g_budgetcategory, Nothing, String.Empty, BudgetCategoryId)
        End Sub

        Public Shared Sub Insert(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, connectionStringName As String, ByRef BudgetCategoryId As Integer)
            Insert(g_budgetcategory, Nothing, connectionStringName, BudgetCategoryId)
        End Sub

        ''' <summary>
        ''' Passing a transaction makes the insert run on that transaction's connection, so it
        ''' commits or rolls back with the caller's other work.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, transaction As DbTransaction, ByRef BudgetCategoryId As Integer)
            Insert(g_budgetcategory, transaction, String.Empty, BudgetCategoryId)
        End Sub

        Public Shared Sub Insert(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, transaction As DbTransaction, connectionStringName As String)
            Dim BudgetCategoryId As Integer = 0
            Insert(g_budgetcategory, transaction, connectionStringName, BudgetCategoryId)
        End Sub


        Public Shared Sub Insert(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, transaction As DbTransaction)
            Dim BudgetCategoryId As Integer = 0
            Insert(g_budgetcategory, transaction, String.Empty, BudgetCategoryId)

        End Sub
        ''' <summary>
        ''' This method inserts a record into the g_BudgetCategory table.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, transaction As DbTransaction, connectionStringName As String, ByRef BudgetCategoryId As Integer)
            ' Connection selection shared by every worker in this class: Nothing or an empty name
            ' falls back to ConfigManager.ConnectionStringName, and any other value is used as a
            ' configured connection string name.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sql As New StringBuilder

            Dim value As Object

            ' The column list and the placeholders appended below must stay in the same order.
            ' BudgetCategoryId is left out because the database generates it.
            sql.Append("insert into g_BudgetCategory(")
            sql.Append("[InventoryCategoryId], [OrgElementId], [OrgElementDepartmentId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so the same name must be
            ' used when the parameter value is added further down.
            sql.AppendFormat("{0}", db.BuildParameterName("InventoryCategoryId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("OrgElementDepartmentId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sql.Append(")")

            ' scope_identity returns the identity value created by this insert in the same batch,
            ' and ExecuteScalar reads it as the first column of the first row.
            sql.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sql.ToString())

            ' A nullable field with no value is sent as DBNull, so the column is stored as NULL
            ' rather than being skipped. Every column in the list always gets a parameter.
            If g_budgetcategory.InventoryCategoryId.HasValue Then
                value = g_budgetcategory.InventoryCategoryId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, value)

            If g_budgetcategory.OrgElementId.HasValue Then
                value = g_budgetcategory.OrgElementId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, value)

            If g_budgetcategory.OrgElementDepartmentId.HasValue Then
                value = g_budgetcategory.OrgElementDepartmentId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, value)

            If g_budgetcategory.CreatedBy.HasValue Then
                value = g_budgetcategory.CreatedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

            ' Dates also treat DateTime.MinValue as no value. A CreatedOn that holds MinValue is
            ' therefore inserted as NULL. Integer fields have no such sentinel on insert, so
            ' Integer.MinValue would be stored as is.
            If g_budgetcategory.CreatedOn.HasValue AndAlso g_budgetcategory.CreatedOn.Value <> DateTime.MinValue Then
                value = g_budgetcategory.CreatedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

            If g_budgetcategory.LastModifiedBy.HasValue Then
                value = g_budgetcategory.LastModifiedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

            If g_budgetcategory.LastModifiedOn.HasValue AndAlso g_budgetcategory.LastModifiedOn.Value <> DateTime.MinValue Then
                value = g_budgetcategory.LastModifiedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)


            Try
                If transaction Is Nothing Then
                    ' scope_identity yields a decimal, and CInt converts it to the Integer key.
                    ' BudgetCategoryId is assigned only here, so if the insert fails the caller's
                    ' ByRef variable keeps its earlier value.
                    BudgetCategoryId = CInt(db.ExecuteScalar(cmd))

                Else
                    BudgetCategoryId = CInt(db.ExecuteScalar(cmd, transaction))

                End If
                Return

            Catch ex As Exception
                ' The exception is passed on to the caller, and the Finally block below still runs
                ' first.
                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied. A transaction's
                ' connection belongs to the caller and must stay open so the caller can run
                ' further commands and commit.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' With no criteria, the row to update is matched by the entity's BudgetCategoryId.
        ''' </summary>
        Public Shared Function Update(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory) As Integer
            Return Update(g_budgetcategory, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, transaction As DbTransaction) As Integer
            Return Update(g_budgetcategory, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, transaction As DbTransaction, connectionStringName As String) As Integer
            Return Update(g_budgetcategory, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, criteria As String) As Integer
            Return Update(g_budgetcategory, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, criteria As String, connectionStringName As String) As Integer
            Return Update(g_budgetcategory, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, criteria As String, transaction As DbTransaction) As Integer
            Return Update(g_budgetcategory, criteria, transaction, String.Empty)
        End Function


        Public Shared Function Update(ByVal g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            'Set up the conditional Sql UPDATE statement
            Dim sql As New StringBuilder

            ' A separator is added only when an earlier assignment is already present, so the
            ' first assignment has no leading comma.
            If g_budgetcategory.InventoryCategoryId.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("InventoryCategoryId = {0}", db.BuildParameterName("InventoryCategoryId"))
            End If

            If g_budgetcategory.OrgElementId.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If

            If g_budgetcategory.OrgElementDepartmentId.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId"))
            End If

            If g_budgetcategory.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If g_budgetcategory.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If g_budgetcategory.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If g_budgetcategory.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' If no field has a value there is nothing to set, so the method returns 0 without
            ' opening a connection.
            If sql.Length = 0 Then
                Return 0
            End If

            ' The criteria text is inserted verbatim after " where ", so it must be a complete SQL
            ' condition without the keyword. When criteria is given, the entity's key is ignored
            ' and every matching row receives the same values.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  BudgetCategoryId = {0}", db.BuildParameterName("BudgetCategoryId"))
                Else 
                sql.AppendFormat(" where {0}", criteria)
            End If

            ' The statement prefix is added only after the SET list is built, so the emptiness
            ' check above looks at the assignments alone.
            sql.Insert(0, "update g_BudgetCategory set ")


            ' The command text is fixed at this point. Each parameter added below must match a
            ' placeholder that was written under the same HasValue test.
            cmd = DirectCast(db.GetSqlStringCommand(sql.ToString()), DbCommand)


            ' Every parameter reuses the exact HasValue condition that produced its placeholder,
            ' which keeps the placeholders and parameters one to one. Integer.MinValue here means
            ' "store NULL".
            If g_budgetcategory.InventoryCategoryId.HasValue Then
                If g_budgetcategory.InventoryCategoryId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, DBNull.Value)
				else
                db.AddInParameter(cmd, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, g_budgetcategory.InventoryCategoryId)
                end if
            End If

            If g_budgetcategory.OrgElementId.HasValue Then
                If g_budgetcategory.OrgElementId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, g_budgetcategory.OrgElementId)
                end if
            End If

            If g_budgetcategory.OrgElementDepartmentId.HasValue Then
                If g_budgetcategory.OrgElementDepartmentId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, DBNull.Value)
				else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, g_budgetcategory.OrgElementDepartmentId)
                end if
            End If

            If g_budgetcategory.CreatedBy.HasValue Then
                If g_budgetcategory.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_budgetcategory.CreatedBy)
                end if
            End If

            ' For dates the NULL sentinel is DateTime.MinValue. Unlike Insert, Update adds the
            ' CreatedOn placeholder even when the value is MinValue, and binds DBNull to it.
            If g_budgetcategory.CreatedOn.HasValue Then
                If g_budgetcategory.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_budgetcategory.CreatedOn)
                end if
            End If

            If g_budgetcategory.LastModifiedBy.HasValue Then
                If g_budgetcategory.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_budgetcategory.LastModifiedBy)
                end if
            End If

            If g_budgetcategory.LastModifiedOn.HasValue Then
                If g_budgetcategory.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_budgetcategory.LastModifiedOn)
                end if
            End If
            ' The key parameter is bound only in the same case that wrote the key placeholder into
            ' the WHERE clause.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BudgetCategoryId"), DbType.Int32, g_budgetcategory.BudgetCategoryId)
                end if

            Try
                If transaction Is Nothing Then
                    ' Returns the number of rows the update affected, which is 0 when nothing
                    ' matched.
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the command's connection is closed only when the caller did not
                ' supply a transaction.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try


        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes the single row whose key equals the entity's BudgetCategoryId.
        ''' </summary>
        Public Shared Function Delete(g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory) As Integer
            Return Delete(g_budgetcategory, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, transaction As DbTransaction) As Integer
            Return Delete(g_budgetcategory, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, transaction As DbTransaction, connectionStringName As String) As Integer
            Return Delete(g_budgetcategory, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' These criteria overloads pass Nothing for the entity. That works only while criteria is
        ''' non-empty, because an empty criteria makes the worker read BudgetCategoryId from the
        ''' entity.
        ''' </summary>
        Public Shared Function Delete(criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a DELETE statement that targets either the entity's key or a caller-supplied
        ''' condition, runs it, and returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(g_budgetcategory As Pelravia.bank.Model.g_BudgetCategory, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            ' Set up the delete SQL statement
            Dim sql As New StringBuilder
            sql.AppendFormat("delete from g_BudgetCategory")

            ' An empty criteria deletes by key. Otherwise the criteria is appended verbatim as the
            ' whole WHERE condition, so it decides how many rows are deleted.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where BudgetCategoryId =  {0}", db.BuildParameterName("BudgetCategoryId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            cmd = DirectCast(db.GetSqlStringCommand(sql.ToString()), DbCommand)
            ' The key parameter is bound only when the key placeholder was used. A Nothing entity
            ' at this point raises a NullReferenceException.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BudgetCategoryId"), DbType.Int32, g_budgetcategory.BudgetCategoryId)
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
                ' The same connection ownership rule applies here: the connection is closed only
                ' when there is no transaction.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Selects every column, which BuildList relies on when it reads columns by name. A
        ''' non-empty criteria is appended after " where " verbatim, and an empty one returns all
        ''' rows.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.bank.model.g_BudgetCategory)
            Dim sql As String = "select * from g_BudgetCategory"
            If Not String.IsNullOrEmpty(criteria) Then
                sql = sql + " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' Runs outside any transaction on a connection that the Database object opens for
                ' the reader.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return BuildList(dataReader)
            Catch exception As Exception
                Throw exception
            Finally
                ' The reader is closed in Finally, so it is released even when BuildList throws
                ' partway through the rows.
                If dataReader IsNot Nothing _
                    AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of Pelravia.bank.model.g_BudgetCategory)
            Return Retrieve(String.Empty, String.Empty)
        End Function


        Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.bank.model.g_BudgetCategory)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' The integer key is formatted into the criteria text, so 42 becomes "BudgetCategoryId =
        ''' 42". The method returns the first row found, or Nothing when no row matches.
        ''' </summary>
        Public Shared Function RetrieveByKey(budgetcategoryid As Integer, connectionStringName As String) As Pelravia.bank.model.g_BudgetCategory
            Dim g_budgetcategoryList As List(Of Pelravia.bank.model.g_BudgetCategory) = Retrieve(String.Format("BudgetCategoryId = {0}", budgetcategoryid), connectionStringName)
            If g_budgetcategoryList.Count = 0 Then
                Return Nothing
            End If
            Return g_budgetcategoryList(0)
        End Function

        Public Shared Function RetrieveByKey(budgetcategoryid As Integer) As Pelravia.bank.model.g_BudgetCategory
            Return RetrieveByKey(budgetcategoryid, String.Empty)
        End Function

#End Region

#Region "Transform"

        ''' <summary>
        ''' Maps each reader row to a new entity by column name. Every column read here must be
        ''' present in the result set, or the indexer throws. A NULL column skips its assignment,
        ''' leaving that property at the new object's default.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.bank.Model.g_BudgetCategory)
            Dim g_budgetcategoryList As List(Of Pelravia.bank.model.g_BudgetCategory) = New List(Of Pelravia.bank.model.g_BudgetCategory)()
            ' Read advances one row at a time, so rows come back in the order the query returns
            ' them. With no rows, the result is an empty list rather than Nothing.
            While dataReader.Read()
                Dim g_budgetcategory As Pelravia.bank.model.g_BudgetCategory = New Pelravia.bank.model.g_BudgetCategory()
                If Not IsDBNull(dataReader("BudgetCategoryId")) Then
                    g_budgetcategory.BudgetCategoryId = CInt(dataReader("BudgetCategoryId"))
                End If
                If Not IsDBNull(dataReader("InventoryCategoryId")) Then
                    g_budgetcategory.InventoryCategoryId = CInt(dataReader("InventoryCategoryId"))
                End If
                If Not IsDBNull(dataReader("OrgElementId")) Then
                    g_budgetcategory.OrgElementId = CInt(dataReader("OrgElementId"))
                End If
                If Not IsDBNull(dataReader("OrgElementDepartmentId")) Then
                    g_budgetcategory.OrgElementDepartmentId = CInt(dataReader("OrgElementDepartmentId"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    g_budgetcategory.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                ' Date columns are converted with CDate and integer columns with CInt.
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    g_budgetcategory.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    g_budgetcategory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    g_budgetcategory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                g_budgetcategoryList.Add(g_budgetcategory)
            End While

            Return g_budgetcategoryList
        End Function

        ''' <summary>
        ''' Uses reflection to copy each DataTable row into an entity: every public property of the
        ''' entity is filled from the column with the same name. The table must have a column for
        ''' every property, or the row indexer throws. An empty table returns Nothing, not an empty
        ''' list, so callers must check for it.
        ''' </summary>
        public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.bank.model.g_BudgetCategory)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim g_budgetcategoryList As List(Of Pelravia.bank.model.g_BudgetCategory) = New List(Of Pelravia.bank.model.g_BudgetCategory)()
            Dim dr As DataRow
            Dim g_budgetcategory As New Pelravia.bank.model.g_BudgetCategory()
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim propertyInfo As PropertyInfo() = g_budgetcategory.[GetType]().GetProperties()

            For j As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(j)
                ' A fresh instance is created for each row, so every list entry is a separate
                ' object.
                g_budgetcategory = New Pelravia.bank.model.g_BudgetCategory()
                For Each pi As PropertyInfo In propertyInfo
                    ' DBNull becomes Nothing, which leaves a Nullable property without a value.
                    ' Other values are assigned as they are, so each column's type must be
                    ' assignable to its property's type.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(g_budgetcategory, Nothing, Nothing)
                    Else
                        pi.SetValue(g_budgetcategory, dr(pi.Name), Nothing)
                    End If
                Next
                g_budgetcategoryList.Add(g_budgetcategory)
            Next
            g_budgetcategory = Nothing
            propertyInfo = Nothing
            Return g_budgetcategoryList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per entity. An empty
        ''' list returns Nothing instead of an empty table.
        ''' </summary>
        public Shared Function ToDataTable(ByVal g_budgetcategoryList As List(Of Pelravia.bank.model.g_BudgetCategory)) As DataTable
            If g_budgetcategoryList.Count = 0 Then
                Return Nothing
            End If

            ' The schema is taken from the runtime type of the first element and then applied to
            ' every element.
            Dim propertyInfo As PropertyInfo() = g_budgetcategoryList(0).[GetType]().GetProperties()
            Dim dt As DataTable = New DataTable()
			
			Dim i as Integer = 0
			while i < propertyInfo.Length
				Dim pi As PropertyInfo = propertyInfo(i)
				' DataColumn cannot use a Nullable type, so the type name is unwrapped as text.
				' For example, "System.Nullable`1[System.Int32]" is cut from "[" to give
				' "[System.Int32]", the brackets are removed to give "System.Int32", and that name
				' is resolved without throwing and ignoring case.
				If pi.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    End If
				i = i + 1
			End while
			
            Dim dr As DataRow
			i = 0
			' One DataRow is filled for each entity, in list order.
			while i < g_budgetcategoryList.Count
                Dim g_budgetcategory As Pelravia.bank.model.g_BudgetCategory = g_budgetcategoryList(i)
                dr = dt.NewRow()
				
                For j as Integer = 0 To propertyInfo.Length -1
					Dim pi As PropertyInfo = propertyInfo(j)
					' A Nullable property with no value comes back from GetValue as Nothing, and
					' is stored as DBNull so the column accepts it.
					If pi.GetValue(g_budgetcategory,Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
                    	dr(pi.Name) = pi.GetValue(g_budgetcategory,Nothing)
					End If
                Next
				
                ' The row has to be added to the table explicitly, because NewRow only creates it
                ' with the table's schema.
                dt.Rows.Add(dr)
				i = i + 1
			End while
            dr = Nothing
            propertyInfo = Nothing
            Return dt
        End Function


#End Region

    End Class

End Namespace
