Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection


Namespace DataAccessLayer
Public Class b_EcsCompanyDalc

#Region "Insert Command "

    ''' <summary>
    ''' Insert overloads fill in defaults and forward to the four-argument Insert. Nothing means no
    ''' transaction, String.Empty means the configured default connection, and a throwaway local
    ''' takes the new id when the caller does not ask for it.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_ecscompany As b_EcsCompany)

        Dim EcsCompanyId As Integer = 0

        Insert(b_ecscompany, Nothing, String.Empty, EcsCompanyId)

    End Sub

    Public Shared Sub Insert(ByVal b_ecscompany As b_EcsCompany, ByVal connectionStringName As String)

        Dim EcsCompanyId As Integer = 0

        Insert(b_ecscompany, Nothing, connectionStringName, EcsCompanyId)

    End Sub

    ''' <summary>
    ''' EcsCompanyId is passed ByRef down the chain, so the identity value the database generates
    ''' for the new row ends up in the caller's variable.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_ecscompany As b_EcsCompany, ByRef EcsCompanyId As Integer)

        Insert(b_ecscompany, Nothing, String.Empty, EcsCompanyId)

    End Sub

    Public Shared Sub Insert(ByVal b_ecscompany As b_EcsCompany, ByVal connectionStringName As String, ByRef EcsCompanyId As Integer)

        Insert(b_ecscompany, Nothing, connectionStringName, EcsCompanyId)

    End Sub

    Public Shared Sub Insert(ByVal b_ecscompany As b_EcsCompany, ByVal transaction As DbTransaction, ByRef EcsCompanyId As Integer)

        Insert(b_ecscompany, transaction, String.Empty, EcsCompanyId)

    End Sub

    ''' <summary>
    ''' The named database is still created here, but the command executes on the transaction's
    ''' connection. That connection is left open for the caller to commit or roll back.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_ecscompany As b_EcsCompany, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim EcsCompanyId As Integer = 0

        Insert(b_ecscompany, transaction, connectionStringName, EcsCompanyId)

    End Sub

    Public Shared Sub Insert(ByVal b_ecscompany As b_EcsCompany, ByVal transaction As DbTransaction)

        Dim EcsCompanyId As Integer = 0

        Insert(b_ecscompany, transaction, String.Empty, EcsCompanyId)

    End Sub


    ' This method is used to insert a record in the b_EcsCompany table. 
    Public Shared Sub Insert(ByVal b_ecscompany As b_EcsCompany, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EcsCompanyId As Integer)
        Dim db As Database
        ' An empty or Nothing connectionStringName falls back to
        ' ConfigManager.ConnectionStringName; any other value selects that named entry.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim val As Object
        Dim sqlCommand As New StringBuilder
        ' The column list names the five data columns but not EcsCompanyId, which the database
        ' assigns. BuildParameterName turns each name into the provider's parameter form, so the
        ' same call must be used in the text and in AddInParameter for the names to match.
        sqlCommand.Append("insert into b_EcsCompany(")
    
        sqlCommand.Append("[Description], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("Description"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' The trailing select scope_identity() runs in the same batch and returns the identity
        ' created by this insert, which ExecuteScalar reads back as the new id.
        sqlCommand.Append(" select scope_identity()")
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
    
        ' Each unset value is sent as DBNull.Value instead of the parameter being left out,
        ' because every parameter named in the statement text must be bound.
        If b_ecscompany.Description IsNot Nothing Then
            val = b_ecscompany.Description
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Description"), DbType.String, val)
  
        If b_ecscompany.CreatedBy.HasValue Then
            val = b_ecscompany.CreatedBy
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
  
        ' DateTime.MinValue is treated as an empty date. For example, a CreatedOn holding
        ' DateTime.MinValue inserts NULL, as does a CreatedOn with no value.
        If b_ecscompany.CreatedOn.HasValue AndAlso b_ecscompany.CreatedOn.Value <> DateTime.MinValue Then
            val = b_ecscompany.CreatedOn
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
  
        If b_ecscompany.LastModifiedBy.HasValue Then
            val = b_ecscompany.LastModifiedBy
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
  
        If b_ecscompany.LastModifiedOn.HasValue AndAlso b_ecscompany.LastModifiedOn.Value <> DateTime.MinValue Then
            val = b_ecscompany.LastModifiedOn
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)
  
        Try
            If transaction Is Nothing Then
                ' scope_identity comes back from SQL Server as a decimal, so CInt converts it to
                ' the Integer id.
                EcsCompanyId = CInt(db.ExecuteScalar(cmd))
            Else
                EcsCompanyId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed. With a transaction the
            ' caller owns the connection, and closing it would end the transaction before commit
            ' or rollback.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing Then
              
                If cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Command "

    ''' <summary>
    ''' Update overloads forward to the four-argument Update with Nothing for whatever is not
    ''' supplied. With no criteria the row is matched by the object's EcsCompanyId. Each overload
    ''' returns the number of rows changed.
    ''' </summary>
    Public Shared Function Update(ByVal b_ecscompany As b_EcsCompany) As Integer

        Return Update(b_ecscompany, Nothing, Nothing, String.Empty)

    End Function


    Public Shared Function Update(ByVal b_ecscompany As b_EcsCompany, ByVal transaction As DbTransaction) As Integer

        Return Update(b_ecscompany, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Update(ByVal b_ecscompany As b_EcsCompany, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(b_ecscompany, Nothing, transaction, connectionStringName)

    End Function


    Public Shared Function Update(ByVal b_ecscompany As b_EcsCompany, ByVal criteria As String) As Integer

        Return Update(b_ecscompany, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal b_ecscompany As b_EcsCompany, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(b_ecscompany, criteria, Nothing, connectionStringName)

    End Function


    Public Shared Function Update(ByVal b_ecscompany As b_EcsCompany, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(b_ecscompany, criteria, transaction, String.Empty)

    End Function


    ' This method is used to update a record in the b_EcsCompany table. 
    Public Shared Function Update(ByVal b_ecscompany As b_EcsCompany, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder
      
        ' The set list holds only properties that are not Nothing or that have a value, so unset
        ' properties leave their columns untouched. A comma goes before every item except the
        ' first; for example, with only Description and LastModifiedOn set, the list reads
        ' "Description = p1, LastModifiedOn = p2", where p1 and p2 are the built parameter names.
        If b_ecscompany.Description IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
        End If
      
        If b_ecscompany.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
      
        If b_ecscompany.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
      
        If b_ecscompany.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
      
        If b_ecscompany.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
      
        ' When nothing is set, no statement is run and 0 is returned, the same count as an update
        ' that matched no rows.
        If sqlCommand.Length = 0 Then
            Return 0
        End If
        ' With no criteria the where clause matches EcsCompanyId through a bound parameter.
        ' Otherwise the criteria text is appended after "where" exactly as given, and EcsCompanyId
        ' is neither used nor bound.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  EcsCompanyId = {0}", db.BuildParameterName("EcsCompanyId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set" prefix is inserted at position 0 only now, so the emptiness check
        ' above sees just the set list.
        sqlCommand.Insert(0, "update b_EcsCompany set ")
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
    
        ' Parameters are added under exactly the same conditions as their set items, which keeps
        ' the statement text and the parameter list matched.
        If b_ecscompany.Description IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Description"), DbType.String, b_ecscompany.Description)
        End If
    
        If b_ecscompany.CreatedBy.HasValue Then
            ' A property with no value is skipped, so the only way to clear a column is a sentinel
            ' value. Int32.MinValue on an integer property, or DateTime.MinValue on a date, binds
            ' DBNull. For example, CreatedBy = Int32.MinValue writes CreatedBy = NULL, while
            ' CreatedBy = Nothing leaves the column unchanged.
            If b_ecscompany.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_ecscompany.CreatedBy)
            End If
        End If
    
        If b_ecscompany.CreatedOn.HasValue Then
            If b_ecscompany.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_ecscompany.CreatedOn)
            End If
        End If
    
        If b_ecscompany.LastModifiedBy.HasValue Then
            If b_ecscompany.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_ecscompany.LastModifiedBy)
            End If
        End If
    
        If b_ecscompany.LastModifiedOn.HasValue Then
            If b_ecscompany.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_ecscompany.LastModifiedOn)
            End If
        End If
    
        ' EcsCompanyId is bound only when the where clause built above refers to it.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("EcsCompanyId"), DbType.Int32, b_ecscompany.EcsCompanyId)
        End If
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the count of rows the update changed, and this count
                ' becomes the method's result.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing Then
             
                If cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Command "


    ''' <summary>
    ''' Delete overloads take one of two forms. Those taking an object delete by its EcsCompanyId.
    ''' Those taking only criteria pass Nothing for the object and delete every row matching the
    ''' criteria text.
    ''' </summary>
    Public Shared Function Delete(ByVal b_ecscompany As b_EcsCompany) As Integer

        Return Delete(b_ecscompany, Nothing, Nothing, String.Empty)

    End Function


    Public Shared Function Delete(ByVal b_ecscompany As b_EcsCompany, ByVal transaction As DbTransaction) As Integer

        Return Delete(b_ecscompany, Nothing, transaction, String.Empty)

    End Function


    Public Shared Function Delete(ByVal b_ecscompany As b_EcsCompany, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(b_ecscompany, Nothing, transaction, connectionStringName)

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


    ' This method is used to delete a record in the b_EcsCompany table. 
    Public Shared Function Delete(ByVal b_ecscompany As b_EcsCompany, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from b_EcsCompany")
       
        ' An empty criteria never produces an unfiltered delete; it falls back to matching the
        ' object's key. That fallback requires a non-Nothing b_ecscompany, since its EcsCompanyId
        ' supplies the parameter value.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where EcsCompanyId =  {0}", db.BuildParameterName("EcsCompanyId"))
        Else
            ' The criteria is placed after "where" as raw SQL text, so it must be a valid
            ' predicate on b_EcsCompany's columns.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("EcsCompanyId"), DbType.Int32, b_ecscompany.EcsCompanyId)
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
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing Then
                If cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Command "


    ''' <summary>
    ''' Runs "select *" with the optional criteria appended as raw where text, then maps the rows
    ''' through BuildList. An empty criteria returns every row.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_EcsCompany)
        Dim sqlCommand As String = "select * from b_EcsCompany"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

            ' BuildList reads the whole result into objects before returning. The Finally block
            ' then closes the reader whether mapping succeeded or threw, so the returned list
            ' never depends on the open reader.
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function


    Public Shared Function Retrieve() As List(Of b_EcsCompany)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_EcsCompany)

        Return Retrieve(criteria, String.Empty)

    End Function


    ''' <summary>
    ''' The key is formatted into the criteria text; for example, 42 gives "EcsCompanyId = 42". The
    ''' method returns Nothing when no row matches and otherwise the first row of the list.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal ecscompanyid As Integer, ByVal connectionStringName As String) As b_EcsCompany

        Dim b_ecscompanyList As List(Of b_EcsCompany) = Retrieve(String.Format("EcsCompanyId = {0}", ecscompanyid), connectionStringName)
        If b_ecscompanyList.Count = 0 Then
            Return Nothing
        End If
        Return b_ecscompanyList(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal ecscompanyid As Integer) As b_EcsCompany

        Return RetrieveByKey(ecscompanyid, String.Empty)

    End Function

    ''' <summary>
    ''' Reads each row into a new b_EcsCompany and sets only those columns that are not DBNull, so
    ''' NULL columns leave the property at its default. The reader must expose all six columns by
    ''' these names, or the name indexer throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_EcsCompany)

        Dim b_ecscompanyList As New List(Of b_EcsCompany)
        While dataReader.Read()
            Dim b_ecscompany As New b_EcsCompany
            If Not IsDBNull(dataReader("EcsCompanyId")) Then
                b_ecscompany.EcsCompanyId = CInt(dataReader("EcsCompanyId"))
            End If
            If Not IsDBNull(dataReader("Description")) Then
                b_ecscompany.Description = CStr(dataReader("Description"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_ecscompany.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_ecscompany.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_ecscompany.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_ecscompany.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            b_ecscompanyList.Add(b_ecscompany)

        End While
        Return b_ecscompanyList

    End Function

#End Region

#Region "Derived from BuildList and Retrieve functions"

    ''' <summary>
    ''' Maps a DataTable to objects by reflection, copying into each public property the column with
    ''' the same name. An empty table returns Nothing rather than an empty list, and every property
    ''' needs a matching column.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_EcsCompany)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim resultList As List(Of b_EcsCompany) = New List(Of b_EcsCompany)()
        Dim obj As b_EcsCompany = New b_EcsCompany()
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim pis() As PropertyInfo = obj.[GetType]().GetProperties()
        For Each row As DataRow In dt.Rows
            obj = New b_EcsCompany()
            For Each pi As PropertyInfo In pis
            
                ' DBNull becomes Nothing, so nullable properties end up without a value. Any other
                ' value is set as stored, so each column's type must match its property's type or
                ' SetValue throws.
                If row(pi.Name) Is DBNull.Value Then
                
                    pi.SetValue(obj, Nothing, Nothing)
                Else
                    pi.SetValue(obj, row(pi.Name), Nothing)
                End If
            
            Next
            resultList.Add(obj)
        Next
        obj = Nothing
        pis = Nothing
    
        Return resultList
    End Function


    ''' <summary>
    ''' Builds one column per public property of the first item, in GetProperties order, then adds
    ''' one row per item. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_ecscompanyList As List(Of b_EcsCompany)) As DataTable
        If b_ecscompanyList.Count = 0 Then
            Return Nothing
        End If
        Dim pis() As PropertyInfo = b_ecscompanyList(0).[GetType]().GetProperties()
        Dim dt As DataTable = New DataTable()
        Dim dr As DataRow
        For pCtr = 0 To pis.Length - 1
            Dim pi As PropertyInfo = pis(pCtr)
            ' For a Nullable property, the column type is the type argument, cut out from between
            ' the brackets of the type's name. For example, System.Nullable`1[System.Int32]
            ' becomes System.Int32. This is needed because a DataColumn cannot be typed as
            ' Nullable. The lookup ignores case and does not throw.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
        
        Next
        For oCtr = 0 To b_ecscompanyList.Count - 1
            Dim b_ecscompany As b_EcsCompany = b_ecscompanyList(oCtr)
            dr = dt.NewRow()
            For pCtr = 0 To pis.Length - 1
                Dim pi As PropertyInfo = pis(pCtr)
            
                ' A nullable property without a value reads back as Nothing and is stored as
                ' DBNull.Value, which keeps nullable data valid in the column typed above.
                If pi.GetValue(b_ecscompany, Nothing) Is Nothing Then
                
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(b_ecscompany, Nothing)
                End If
            
            Next
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        pis = Nothing
    
        Return dt
    End Function

#End Region

End Class
End Namespace
