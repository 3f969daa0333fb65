#Region "References"

Imports System
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Text
Imports Pelravia.Bank.Model
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

#Region "sh_FinancialYearDalc"

''' <summary>
''' Maps sh_FinancialYear objects to rows of the sh_FinancialYear table through Enterprise Library's
''' Database, building SQL text with provider-named parameters for inserts, updates, deletes and
''' reads. Each operation has several thin overloads that fill in defaults and forward to one full
''' method taking the object, optional criteria, an optional transaction and an optional connection
''' string name. An empty connection string name falls back to the name held by ConfigManager. When
''' a transaction is supplied it is passed to the execute call and its connection is left open;
''' without one, the command's connection is closed afterwards. Retrieve feeds a data reader into
''' BuildList, and two reflection helpers convert between object lists and DataTables.
''' </summary>
Public Class sh_FinancialYearDalc

#Region "Methods"

    ''' <summary>
    ''' Convenience overload for callers that do not need the new key: the generated id goes into a
    ''' local and is discarded, and the default connection is used with no transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_financialyear As sh_FinancialYear)

        Dim FinancialYearId As Integer = 0
        Insert(sh_financialyear, Nothing, String.Empty, FinancialYearId)

    End Sub

    Public Shared Sub Insert(ByVal sh_financialyear As sh_FinancialYear, ByVal connectionStringName As String)

        Dim FinancialYearId As Integer = 0
        Insert(sh_financialyear, Nothing, connectionStringName, FinancialYearId)

    End Sub

    ''' <summary>
    ''' The identity value produced by the insert comes back through the ByRef FinancialYearId.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_financialyear As sh_FinancialYear, ByRef FinancialYearId As Integer)

        Insert(sh_financialyear, Nothing, String.Empty, FinancialYearId)

    End Sub

    Public Shared Sub Insert(ByVal sh_financialyear As sh_FinancialYear, ByVal connectionStringName As String, ByRef FinancialYearId As Integer)

        Insert(sh_financialyear, Nothing, connectionStringName, FinancialYearId)

    End Sub

    ''' <summary>
    ''' Runs the insert on the caller's transaction, so committing it and closing its connection
    ''' stay with the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_financialyear As sh_FinancialYear, ByVal transaction As DbTransaction, ByRef FinancialYearId As Integer)

        Insert(sh_financialyear, transaction, String.Empty, FinancialYearId)

    End Sub

    Public Shared Sub Insert(ByVal sh_financialyear As sh_FinancialYear, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim FinancialYearId As Integer = 0
        Insert(sh_financialyear, transaction, connectionStringName, FinancialYearId)

    End Sub

    Public Shared Sub Insert(ByVal sh_financialyear As sh_FinancialYear, ByVal transaction As DbTransaction)

        Dim FinancialYearId As Integer = 0
        Insert(sh_financialyear, transaction, String.Empty, FinancialYearId)

    End Sub

    ''' <summary>
    ''' Builds a parameterised insert of the three data columns followed by select scope_identity(),
    ''' so one ExecuteScalar both inserts the row and returns its generated key; FinancialYearId
    ''' itself is never written.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_financialyear As sh_FinancialYear, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef FinancialYearId As Integer)

        Dim db As Database
        ' Nothing or an empty name selects the connection string name from ConfigManager; Update,
        ' Delete and Retrieve use the same fallback.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlStatement As String
        Dim cmd As DbCommand
        Dim objectValue As Object

        Dim sbInsertSql As New StringBuilder
        sbInsertSql.Append("insert into sh_FinancialYear(")
        sbInsertSql.Append("[FinancialYear], [StartDate], [EndDate]")
        sbInsertSql.Append(") values( ")
        ' The name built here must match the name later passed to AddInParameter, so both sides
        ' call BuildParameterName with the same text.
        sbInsertSql.AppendFormat("{0}", db.BuildParameterName("FinancialYear"))
        sbInsertSql.AppendFormat(", {0}", db.BuildParameterName("StartDate"))
        sbInsertSql.AppendFormat(", {0}", db.BuildParameterName("EndDate"))
        sbInsertSql.Append(")")
        ' scope_identity() returns the identity created in this statement's scope, so identities
        ' generated by triggers on other tables do not replace it.
        Dim triggerCode As String = " select scope_identity()"
        sbInsertSql.Append(triggerCode)

        sqlStatement = sbInsertSql.ToString()
        cmd = db.GetSqlStringCommand(sqlStatement)

        ' The column list is fixed, so a Nothing FinancialYear is written as SQL NULL instead of
        ' being left out.
        If Not (sh_financialyear.FinancialYear Is Nothing) Then
            objectValue = sh_financialyear.FinancialYear
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("FinancialYear"), DbType.String, objectValue)

        ' Both a date with no value and DateTime.MinValue become NULL, so MinValue works as an
        ' empty-date marker; a StartDate of MinValue inserts NULL, not the minimum date.
        If sh_financialyear.StartDate.HasValue AndAlso sh_financialyear.StartDate.Value <> DateTime.MinValue Then
            objectValue = sh_financialyear.StartDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("StartDate"), DbType.DateTime, objectValue)

        If sh_financialyear.EndDate.HasValue AndAlso sh_financialyear.EndDate.Value <> DateTime.MinValue Then
            objectValue = sh_financialyear.EndDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EndDate"), DbType.DateTime, objectValue)

        Try
            If transaction Is Nothing Then
                ' The trailing select makes ExecuteScalar return the new identity, which CInt
                ' converts to the Integer key.
                FinancialYearId = CInt(db.ExecuteScalar(cmd))
            Else
                FinancialYearId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given; a transaction's
            ' connection must stay open for later commands and the commit.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Overloads without criteria update the single row whose FinancialYearId matches the object;
    ''' each returns the affected row count.
    ''' </summary>
    Public Shared Function Update(ByVal sh_financialyear As sh_FinancialYear) As Integer

        Dim effectedRows As Integer = Update(sh_financialyear, Nothing, Nothing, String.Empty)
        Return effectedRows

    End Function

    Public Shared Function Update(ByVal sh_financialyear As sh_FinancialYear, ByVal transaction As DbTransaction) As Integer

        Dim effectedRows As Integer = Update(sh_financialyear, Nothing, transaction, String.Empty)
        Return effectedRows

    End Function

    Public Shared Function Update(ByVal sh_financialyear As sh_FinancialYear, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim effectedRows As Integer = Update(sh_financialyear, Nothing, transaction, connectionStringName)
        Return effectedRows

    End Function

    ''' <summary>
    ''' Criteria replaces the key match as the where clause, so the same set values go to every
    ''' matching row and the object's FinancialYearId is not used.
    ''' </summary>
    Public Shared Function Update(ByVal sh_financialyear As sh_FinancialYear, ByVal criteria As String) As Integer

        Dim effectedRows As Integer = Update(sh_financialyear, criteria, Nothing, String.Empty)
        Return effectedRows

    End Function

    Public Shared Function Update(ByVal sh_financialyear As sh_FinancialYear, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim effectedRows As Integer = Update(sh_financialyear, criteria, Nothing, connectionStringName)
        Return effectedRows

    End Function

    Public Shared Function Update(ByVal sh_financialyear As sh_FinancialYear, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Dim effectedRows As Integer = Update(sh_financialyear, criteria, transaction, String.Empty)
        Return effectedRows

    End Function

    ''' <summary>
    ''' The set clause lists only fields that carry a value, so Nothing fields keep their stored
    ''' values, unlike Insert, which writes them as NULL; a date of MinValue is written as NULL.
    ''' Example: FinancialYear "FY1", StartDate without a value, EndDate MinValue gives "update
    ''' sh_FinancialYear set FinancialYear = {FinancialYear param}, EndDate = {EndDate param}  where
    ''' FinancialYearId = {FinancialYearId param}" with EndDate bound to DBNull.
    ''' </summary>
    Public Shared Function Update(ByVal sh_financialyear As sh_FinancialYear, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlStatement As String
        Dim cmd As DbCommand

        Dim sbUpdateSql As New StringBuilder

        If Not (sh_financialyear.FinancialYear Is Nothing) Then
            ' A separator is added only when the builder already holds an assignment, so the first
            ' one gets no leading comma.
            If Not String.IsNullOrEmpty(sbUpdateSql.ToString) Then sbUpdateSql.Append(", ")
            sbUpdateSql.AppendFormat("FinancialYear = {0}", db.BuildParameterName("FinancialYear"))
        End If
        If sh_financialyear.StartDate.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateSql.ToString) Then sbUpdateSql.Append(", ")
            sbUpdateSql.AppendFormat("StartDate = {0}", db.BuildParameterName("StartDate"))
        End If
        If sh_financialyear.EndDate.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateSql.ToString) Then sbUpdateSql.Append(", ")
            sbUpdateSql.AppendFormat("EndDate = {0}", db.BuildParameterName("EndDate"))
        End If

        ' With no field to set, no valid statement can be formed, so 0 is returned without
        ' building a command or touching the database.
        If sbUpdateSql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sbUpdateSql.AppendFormat("  where  FinancialYearId = {0}", db.BuildParameterName("FinancialYearId"))
        Else
            ' Criteria is appended verbatim as SQL text; no parameters are added for it.
            sbUpdateSql.AppendFormat(" where {0}", criteria)
        End If
        ' The update prefix is inserted last so that the earlier length check sees only the set
        ' clause.
        sbUpdateSql.Insert(0, "update sh_FinancialYear set ")

        sqlStatement = sbUpdateSql.ToString()
        cmd = db.GetSqlStringCommand(sqlStatement)

        ' Parameters are added under exactly the same conditions as the set clause above; the two
        ' blocks must stay in step so that every parameter named in the SQL is bound.
        If Not (sh_financialyear.FinancialYear Is Nothing) Then
            db.AddInParameter(cmd, db.BuildParameterName("FinancialYear"), DbType.String, sh_financialyear.FinancialYear)
        End If
        If sh_financialyear.StartDate.HasValue Then
            ' MinValue marks a date to clear, so the column is set to NULL rather than to the
            ' minimum date.
            If DateTime.Compare(sh_financialyear.StartDate.Value, DateTime.MinValue) = 0 Then
                db.AddInParameter(cmd, db.BuildParameterName("StartDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StartDate"), DbType.DateTime, sh_financialyear.StartDate)
            End If
        End If
        If sh_financialyear.EndDate.HasValue Then
            If DateTime.Compare(sh_financialyear.EndDate.Value, DateTime.MinValue) = 0 Then
                db.AddInParameter(cmd, db.BuildParameterName("EndDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("EndDate"), DbType.DateTime, sh_financialyear.EndDate)
            End If
        End If
        ' The key parameter is bound only when the default where clause was built above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("FinancialYearId"), DbType.Int32, sh_financialyear.FinancialYearId)
        End If

        Dim results As Integer

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the count of changed rows; 0 means no row matched the
                ' key or the criteria.
                results = db.ExecuteNonQuery(cmd)
            Else
                results = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

        Return results

    End Function

    ''' <summary>
    ''' Deletes the row whose FinancialYearId matches the object's, using the default connection and
    ''' no transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal sh_financialyear As sh_FinancialYear) As Integer

        Dim effectedRows As Integer = Delete(sh_financialyear, Nothing, Nothing, String.Empty)
        Return effectedRows

    End Function

    Public Shared Function Delete(ByVal sh_financialyear As sh_FinancialYear, ByVal transaction As DbTransaction) As Integer

        Dim effectedRows As Integer = Delete(sh_financialyear, Nothing, transaction, String.Empty)
        Return effectedRows

    End Function

    Public Shared Function Delete(ByVal sh_financialyear As sh_FinancialYear, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim effectedRows As Integer = Delete(sh_financialyear, Nothing, transaction, connectionStringName)
        Return effectedRows

    End Function

    ''' <summary>
    ''' Criteria-only overloads pass Nothing for the object; the full method reads the object only
    ''' when criteria is empty, so these need non-empty criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Dim effectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return effectedRows

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim effectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return effectedRows

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Dim effectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return effectedRows

    End Function

    ''' <summary>
    ''' Deletes by key when criteria is empty, otherwise by the raw where text; criteria "EndDate is
    ''' null" gives "delete from sh_FinancialYear where EndDate is null". Returns the deleted row
    ''' count.
    ''' </summary>
    Public Shared Function Delete(ByVal sh_financialyear As sh_FinancialYear, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlStatement As String
        Dim cmd As DbCommand
        Dim sbDeleteSql As New StringBuilder
        sbDeleteSql.AppendFormat("delete from sh_FinancialYear")
        If String.IsNullOrEmpty(criteria) Then
            sbDeleteSql.AppendFormat(" where FinancialYearId =  {0}", db.BuildParameterName("FinancialYearId"))
        Else
            sbDeleteSql.AppendFormat(" where {0}", criteria)
        End If

        sqlStatement = sbDeleteSql.ToString()
        cmd = db.GetSqlStringCommand(sqlStatement)

        If String.IsNullOrEmpty(criteria) Then
            ' Only this branch dereferences sh_financialyear, so the object must be non-Nothing
            ' whenever criteria is empty.
            db.AddInParameter(cmd, db.BuildParameterName("FinancialYearId"), DbType.Int32, sh_financialyear.FinancialYearId)
        End If

        Dim results As Integer
        Try
            If transaction Is Nothing Then
                results = db.ExecuteNonQuery(cmd)
            Else
                results = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

        Return results

    End Function

    ''' <summary>
    ''' Runs select * with an optional raw where clause and maps the rows through BuildList; empty
    ''' criteria returns the whole table, and no match gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sh_FinancialYear)

        Dim sqlStatement As String = "select * from sh_FinancialYear"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlStatement += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' The Finally still runs after the Return, so the reader is closed only once BuildList
            ' has consumed every row.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlStatement), DbDataReader)
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of sh_FinancialYear)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of sh_FinancialYear)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' The integer is formatted into criteria text, so 12 gives "FinancialYearId = 12"; the first
    ''' match is returned, or Nothing when there is none.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal financialyearid As Integer, ByVal connectionStringName As String) As sh_FinancialYear

        Dim sh_financialyearList As List(Of sh_FinancialYear) = Retrieve(String.Format("FinancialYearId = {0}", financialyearid), connectionStringName)

        If sh_financialyearList.Count = 0 Then
            Return Nothing
        End If

        Return sh_financialyearList(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal financialyearid As Integer) As sh_FinancialYear

        Return RetrieveByKey(financialyearid, String.Empty)

    End Function

    ''' <summary>
    ''' Reads each column by name and skips DBNull, so a NULL column leaves that property as the new
    ''' object was constructed. The reader is advanced to its end here, and Retrieve closes it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sh_FinancialYear)

        Dim sh_financialyearList As New List(Of sh_FinancialYear)
        While dataReader.Read()
            Dim sh_financialyear As New sh_FinancialYear
            If Not IsDBNull(dataReader("FinancialYearId")) Then sh_financialyear.FinancialYearId = CInt(dataReader("FinancialYearId"))
            If Not IsDBNull(dataReader("FinancialYear")) Then sh_financialyear.FinancialYear = CStr(dataReader("FinancialYear"))
            If Not IsDBNull(dataReader("StartDate")) Then sh_financialyear.StartDate = CDate(dataReader("StartDate"))
            If Not IsDBNull(dataReader("EndDate")) Then sh_financialyear.EndDate = CDate(dataReader("EndDate"))

            sh_financialyearList.Add(sh_financialyear)

        End While

        Return sh_financialyearList

    End Function

    ''' <summary>
    ''' Creates one object per DataRow, copying into each public property the column of the same
    ''' name; an empty table returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sh_FinancialYear)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim collectionOfCustomObjects As New List(Of sh_FinancialYear)
        Dim sh_financialyearObj As New sh_FinancialYear
        ' Property metadata is read once from a template instance and reused for every row.
        Dim properites As Reflection.PropertyInfo() = sh_financialyearObj.GetType().GetProperties()

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dataRow As DataRow = dt.Rows(i)

            sh_financialyearObj = New sh_FinancialYear

            For Each propertyInfo As Reflection.PropertyInfo In properites
                ' Each property name must exist as a column or the DataRow indexer throws; DBNull
                ' becomes Nothing, and other values are assigned as they are, so the column's
                ' value must be assignable to the property type.
                If dataRow(propertyInfo.Name) Is DBNull.Value Then
                    propertyInfo.SetValue(sh_financialyearObj, Nothing, Nothing)
                Else
                    propertyInfo.SetValue(sh_financialyearObj, dataRow(propertyInfo.Name), Nothing)
                End If
            Next
            collectionOfCustomObjects.Add(sh_financialyearObj)
        Next

        sh_financialyearObj = Nothing
        properites = Nothing
        Return collectionOfCustomObjects

    End Function


    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item's runtime type,
    ''' then adds one row per item; an empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal sh_financialyearList As List(Of sh_FinancialYear)) As DataTable
        If sh_financialyearList.Count = 0 Then
            Return Nothing
        End If

        Dim dr As DataRow
        Dim properites As Reflection.PropertyInfo() = sh_financialyearList.Item(0).GetType.GetProperties()

        Dim dt As New DataTable()
        For i As Integer = 0 To properites.Length - 1
            Dim [property] As Reflection.PropertyInfo = properites(i)
            ' DataColumn does not take Nullable types, so the type argument is taken from the
            ' type's name: "System.Nullable`1[System.Int32]" is cut from "[", its brackets are
            ' removed to leave "System.Int32", and Type.GetType resolves that without throwing and
            ' ignoring case.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next

        For i As Integer = 0 To sh_financialyearList.Count - 1
            Dim sh_financialyear As sh_FinancialYear = sh_financialyearList.Item(i)
            dr = dt.NewRow()

            For Each [property] As Reflection.PropertyInfo In properites
                ' Nothing values, including nullables that hold no value, are stored as DBNull.
                If [property].GetValue(sh_financialyear, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(sh_financialyear, Nothing)
                End If
            Next

            dt.Rows.Add(dr)

        Next

        dr = Nothing
        properites = Nothing
        Return dt

    End Function

#End Region

End Class

#End Region

End Namespace
