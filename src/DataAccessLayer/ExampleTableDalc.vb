'===============================================================================
' The following code contains the implementation of insert, update, delete, 
' retrieve and retrieve by key functions for table - ExampleTable
'===============================================================================

Imports Pelravia.Bank.Model

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text
Imports EL = Microsoft.Practices.EnterpriseLibrary
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

''' <summary>
''' DALC class for table ExampleTable
''' </summary>
Public Class ExampleTableDalc
#Region " Insert Function "
    ''' <overload>
    ''' This function will insert record in table -ExampleTable
    ''' </overload>
    Public Shared Sub Insert(ByVal exampletable As ExampleTable)
        ' Forwards with no transaction and an empty connection-string name, so the full Insert
        ' uses the configured default database and closes the command's connection itself.
        Insert(exampletable, Nothing, String.Empty)
    End Sub

    ''' <summary>
    ''' Insert function which accepts connectionstring
    ''' </summary>
    Public Shared Sub Insert(ByVal exampletable As ExampleTable, ByVal connectionStringName As String)
        ' Passing Nothing as the transaction means the full Insert closes any connection still
        ' open on the command once the insert finishes.
        Insert(exampletable, Nothing, connectionStringName)
    End Sub

    ''' <summary>
    ''' Insert function which accepts transaction object
    ''' </summary>
    Public Shared Sub Insert(ByVal exampletable As ExampleTable, ByVal transaction As System.Data.Common.DbTransaction)
        ' An empty name selects the default connection string. The command runs inside the given
        ' transaction, and the full Insert leaves the connection open for the caller.
        Insert(exampletable, transaction, String.Empty)
    End Sub

    ''' <summary>
    ''' Insert function which accepts transaction object and connectionstring
    ''' </summary>
    Public Shared Sub Insert(ByVal exampletable As ExampleTable, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Dim db As EL.Data.Database
        ' A null or empty name falls back to ConfigManager.ConnectionStringName. Any other value
        ' must name a connection string that DatabaseFactory can resolve.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = EL.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = EL.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Builds a one-column INSERT. For a provider whose parameter marker is @, the text becomes
        ' insert into ExampleTable([PriKey]) values( @PriKey).
        Dim sb As New StringBuilder
        sb.Append("insert into ExampleTable(")
        sb.Append("[PriKey]")
        sb.Append(") values( ")
        ' The placeholder written here and the parameter added below both come from
        ' BuildParameterName("PriKey"), so the name in the text matches the bound parameter.
        sb.AppendFormat("{0}", db.BuildParameterName("PriKey"))
        sb.Append(")")

        Dim o_cmdIo As DbCommand
        o_cmdIo = db.GetSqlStringCommand(sb.ToString)
        Dim prikey_Value As Object
        ' A PriKey without a value is sent as DBNull.Value rather than Nothing, so the provider
        ' passes SQL NULL. For example, PriKey = 7 binds 7, and an unset PriKey binds NULL.
        If exampletable.PriKey.HasValue Then
            prikey_Value = exampletable.PriKey
        Else
            prikey_Value = DBNull.Value
        End If

        db.AddInParameter(o_cmdIo, db.BuildParameterName("PriKey"), DbType.Int32, prikey_Value)
        ''Insert Record
        Try
            ' The value ExecuteScalar returns is discarded, because the statement is run only for
            ' its effect. With a transaction, the command runs as part of it.
            If transaction Is Nothing Then
                db.ExecuteScalar(o_cmdIo)
            Else
                db.ExecuteScalar(o_cmdIo, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. With a transaction, the
            ' caller owns the connection and must keep it open to commit or roll back.
            If transaction Is Nothing Then
                If Not o_cmdIo.Connection Is Nothing Then
                    If o_cmdIo.Connection.State = ConnectionState.Open Then
                        o_cmdIo.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

#End Region

#Region " Update Function "

    ''' <overload>
    ''' Overloaded Function which Updates Existing Record in table -ExampleTable
    ''' </overload>
    Public Shared Function Update(ByVal exampletable As ExampleTable) As Integer
        Dim iReturnValue As Int32
        ' Nothing for criteria makes the full Update match the row by the entity's PriKey, so
        ' exampletable must not be Nothing.
        iReturnValue = Update(exampletable, Nothing, Nothing, String.Empty)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting trnsaction object.
    ''' </summary>
    Public Shared Function Update(ByVal exampletable As ExampleTable, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim iReturnValue As Int32
        iReturnValue = Update(exampletable, Nothing, transaction, String.Empty)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting trnsaction object and connectionString
    ''' </summary>
    Public Shared Function Update(ByVal exampletable As ExampleTable, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim iReturnValue As Int32
        iReturnValue = Update(exampletable, Nothing, transaction, connectionStringName)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting criteria for updations as string.
    ''' </summary>
    Public Shared Function Update(ByVal exampletable As ExampleTable, ByVal criteria As String) As Integer
        Dim iReturnValue As Int32
        ' A non-empty criteria replaces the key match completely, so the entity's PriKey is
        ' neither read nor bound.
        iReturnValue = Update(exampletable, criteria, Nothing, String.Empty)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting criteria for updations as string and ConnectionString.
    ''' </summary>
    Public Shared Function Update(ByVal exampletable As ExampleTable, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim iReturnValue As Int32
        iReturnValue = Update(exampletable, criteria, Nothing, connectionStringName)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting criteria for updations as string and Transaction Object
    ''' </summary>
    Public Shared Function Update(ByVal exampletable As ExampleTable, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim iReturnValue As Int32
        iReturnValue = Update(exampletable, criteria, transaction, String.Empty)
        Return iReturnValue
    End Function

    ''' <overload>
    ''' Function accepting criteria for updations as string and Transaction Object and ConnectionString
    ''' </overload>
    Public Shared Function Update(ByVal exampletable As ExampleTable, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As EL.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = EL.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = EL.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sb As New StringBuilder
        ' The WHERE clause is built first and the UPDATE prefix is inserted at position 0
        ' afterwards. With no criteria and an @ marker, the text becomes update ExampleTable set
        ' PriKey = PriKey  where  PriKey = @PriKey.
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  PriKey = {0}", db.BuildParameterName("PriKey"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If
        ' The SET clause assigns PriKey to itself, so no column value changes. The returned count
        ' is the number of rows the WHERE clause matches, for example 1 for an existing key and 0
        ' otherwise.
        sb.Insert(0, "update ExampleTable set PriKey = PriKey")

        Dim o_cmdIo As DbCommand
        o_cmdIo = db.GetSqlStringCommand(sb.ToString)
        ' The parameter is added only when its placeholder was written into the text, because
        ' custom criteria produce a statement without one.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(o_cmdIo, db.BuildParameterName("PriKey"), DbType.Int32, exampletable.PriKey)
        End If

        ''Update Record
        Try
            If transaction Is Nothing Then
                ' Returns the affected-row count from ExecuteNonQuery. The Finally block still
                ' runs after this Return.
                Return db.ExecuteNonQuery(o_cmdIo)
            Else
                Return db.ExecuteNonQuery(o_cmdIo, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not o_cmdIo.Connection Is Nothing Then
                    If o_cmdIo.Connection.State = ConnectionState.Open Then
                        o_cmdIo.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region " Delete Functions "
    ''' <overload>
    ''' Overloaded Function which Deletes Existing Record from table -ExampleTable
    ''' </overload>
    Public Shared Function Delete(ByVal exampletable As ExampleTable) As Integer
        Dim iReturnValue As Int32
        ' Deletes the single row whose PriKey equals the entity's key, and returns 1 or 0 rows
        ' affected.
        iReturnValue = Delete(exampletable, Nothing, Nothing, String.Empty)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting trnsaction object.
    ''' </summary>
    Public Shared Function Delete(ByVal exampletable As ExampleTable, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim iReturnValue As Int32
        iReturnValue = Delete(exampletable, Nothing, transaction, String.Empty)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting trnsaction object and connectionString
    ''' </summary>
    Public Shared Function Delete(ByVal exampletable As ExampleTable, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim iReturnValue As Int32
        iReturnValue = Delete(exampletable, Nothing, transaction, connectionStringName)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting criteria for deletion as string.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim iReturnValue As Int32
        ' The entity is Nothing here, which works only while criteria is non-empty. Empty criteria
        ' would make the full Delete read PriKey from Nothing.
        iReturnValue = Delete(Nothing, criteria, Nothing, String.Empty)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting criteria for deletion as string and ConnectionString.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim iReturnValue As Int32
        iReturnValue = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Function accepting criteria for deletion as string and Transaction Object
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim iReturnValue As Int32
        iReturnValue = Delete(Nothing, criteria, transaction, String.Empty)
        Return iReturnValue
    End Function

    ''' <overload>
    ''' Function accepting criteria for deletion as string and Transaction Object and ConnectionString
    ''' </overload>
    Public Shared Function Delete(ByVal exampletable As ExampleTable, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As EL.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = EL.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = EL.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sb As New StringBuilder
        ' Without criteria this deletes by key. With criteria it deletes every row matching the
        ' predicate, for example "PriKey > 10".
        sb.AppendFormat("delete from ExampleTable")
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat(" where PriKey =  {0}", db.BuildParameterName("PriKey"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        Dim o_cmdIo As DbCommand
        o_cmdIo = db.GetSqlStringCommand(sb.ToString)
        ' Binding happens only in the key case, so exampletable must be non-Nothing whenever
        ' criteria is null or empty.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(o_cmdIo, db.BuildParameterName("PriKey"), DbType.Int32, exampletable.PriKey)
        End If
        ' Holds the affected-row count so it can be returned after the Finally block has closed
        ' the connection.
        Dim iReturnValue As Int32
        ''Delete Record
        Try
            If transaction Is Nothing Then
                iReturnValue = db.ExecuteNonQuery(o_cmdIo)
            Else
                iReturnValue = db.ExecuteNonQuery(o_cmdIo, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not o_cmdIo.Connection Is Nothing Then
                    If o_cmdIo.Connection.State = ConnectionState.Open Then
                        o_cmdIo.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return iReturnValue
    End Function
#End Region

#Region "Retrieve Functions"

    ''' <summary>
    ''' Retrieve record from database and return a list of object
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of ExampleTable)
        ' The criteria is appended verbatim after " where ", so it must be a complete SQL
        ' predicate such as "PriKey = 3". Empty criteria returns every row.
        Dim selectSQL As String = "select * from ExampleTable"
        If Not String.IsNullOrEmpty(criteria) Then
            selectSQL += " where " & criteria
        End If
        Dim db As EL.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = EL.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = EL.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Declared as Nothing outside the Try so the Finally block can tell whether ExecuteReader
        ' produced a reader.
        Dim drExampleTable As System.Data.Common.DbDataReader = Nothing
        Try
            drExampleTable = CType(db.ExecuteReader(CommandType.Text, selectSQL), System.Data.Common.DbDataReader)
            ' BuildList reads every row into new objects before the Finally block closes the
            ' reader, so the returned list does not depend on the reader.
            Return BuildList(drExampleTable)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed even when ExecuteReader succeeded but BuildList threw while
            ' reading a row.
            If Not drExampleTable Is Nothing Then
                If Not drExampleTable.IsClosed Then
                    drExampleTable.Close()
                End If
            End If
        End Try
    End Function

    ''' <overload>
    ''' Retrieve record from database and return a list of object
    ''' </overload>
    Public Shared Function Retrieve() As System.Collections.Generic.List(Of ExampleTable)
        Dim iReturnValue As List(Of ExampleTable)
        ' Empty criteria and an empty connection name give every row from the default database.
        iReturnValue = Retrieve(String.Empty, String.Empty)
        Return iReturnValue
    End Function

    ''' <overload>
    ''' Retrieve record from database and return a list of object
    ''' </overload>
    Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of ExampleTable)
        Dim iReturnValue As List(Of ExampleTable)
        iReturnValue = Retrieve(criteria, String.Empty)
        Return iReturnValue
    End Function

    ''' <summary>
    ''' Retrieve record from database by passing primary keys and return a list of object
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal prikey As Int32, ByVal connectionStringName As String) As ExampleTable
        ' The key is formatted into the criteria text, so 42 becomes "PriKey = 42". If no row
        ' matches the result is Nothing, and if several rows share the key only the first one read
        ' is returned.
        Dim tmp As List(Of ExampleTable) = ExampleTableDalc.Retrieve(String.Format("PriKey = {0}", prikey), connectionStringName)
        If tmp.Count = 0 Then
            Return Nothing
        Else
            Return tmp.Item(0)
        End If
    End Function

    ''' <overload>
    ''' Retrieve record from database by passing primary keys and return a list of object
    ''' </overload>
    Public Shared Function RetrieveByKey(ByVal prikey As Int32) As ExampleTable
        Dim iReturnValue As ExampleTable
        ' An empty name makes the lookup use the default connection string.
        iReturnValue = RetrieveByKey(prikey, String.Empty)
        Return iReturnValue
    End Function
#End Region

#Region " Build List of Objects "
    ''' <summary>
    ''' build the list of objects
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As System.Collections.Generic.List(Of ExampleTable)
        ' Each row read becomes a new ExampleTable. The result set must contain columns named
        ' PriKey and timestamp, because looking up a missing column name on the reader throws.
        Dim o_listExampleTable As New List(Of ExampleTable)
        While dataReader.Read()
            Dim exampletable As New ExampleTable
            ' A DBNull column is skipped, leaving the property at its default of Nothing instead
            ' of storing DBNull.
            If Not IsDBNull(dataReader("PriKey")) Then
                exampletable.PriKey = CType(dataReader("PriKey"), Int32)
            End If
            If Not IsDBNull(dataReader("timestamp")) Then
                ' The timestamp column is kept as the raw byte array the reader returns, with no
                ' conversion.
                exampletable.timestamp = CType(dataReader("timestamp"), Byte())
            End If
            o_listExampleTable.Add(exampletable)
        End While
        Return o_listExampleTable
    End Function

    ''' <summary>
    ''' Convert a datatable to List of Objects
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As System.Data.DataTable) As System.Collections.Generic.List(Of ExampleTable)
        ' An empty table yields Nothing rather than an empty list, so callers must check for
        ' Nothing before using the result.
        If dt.Rows.Count = 0 Then Return Nothing
        Dim l_ExampleTable As New List(Of ExampleTable)
        Dim tmpExampleTable As New ExampleTable
        ' Properties are fetched once and reused for every row. Each public property of
        ' ExampleTable needs a column of the same name in dt, or dr(pr.Name) throws.
        Dim props() As System.Reflection.PropertyInfo = tmpExampleTable.GetType().GetProperties
        For Each dr As DataRow In dt.Rows
            tmpExampleTable = New ExampleTable()
            For Each pr As System.Reflection.PropertyInfo In props
                ' DBNull becomes Nothing on the property. Other values are assigned through
                ' reflection, so an Int32 column value can go into the Int32? PriKey property.
                If dr(pr.Name) Is DBNull.Value Then
                    pr.SetValue(tmpExampleTable, Nothing, Nothing)
                Else
                    pr.SetValue(tmpExampleTable, dr(pr.Name), Nothing)
                End If
            Next
            l_ExampleTable.Add(tmpExampleTable)
        Next
        tmpExampleTable = Nothing : props = Nothing
        Return l_ExampleTable
    End Function

    ''' <summary>
    ''' Convert a list of objects to datatable
    ''' </summary>
    Public Shared Function ToDataTable(ByVal exampletableList As List(Of ExampleTable)) As System.Data.DataTable
        ' An empty list yields Nothing, so no typeless table is built. The column layout is taken
        ' from the first item's runtime type.
        If exampletableList.Count = 0 Then Return Nothing
        Dim props() As System.Reflection.PropertyInfo = exampletableList.Item(0).GetType().GetProperties
        Dim dt As New DataTable
        For i As Integer = 0 To props.Length - 1
            Dim pr As System.Reflection.PropertyInfo = props(i)
            ' Nullable properties become columns of their underlying type. For Int32?, the type
            ' string System.Nullable`1[System.Int32] is cut at "[" and stripped of brackets,
            ' giving System.Int32. That name is resolved case-insensitively, and a failed lookup
            ' returns Nothing instead of throwing.
            If pr.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pr.Name, System.Type.GetType(pr.PropertyType.ToString.Substring(pr.PropertyType.ToString.IndexOf("[")).Replace("[", String.Empty).Replace("]", String.Empty), False, True)))
            Else
                ' Non-generic property types such as Byte() are used directly as the column type.
                dt.Columns.Add(New DataColumn(pr.Name, pr.PropertyType))
            End If
        Next
        Dim dr As DataRow
        For i As Integer = 0 To exampletableList.Count - 1
            Dim tmpExampleTable As ExampleTable = exampletableList.Item(i)
            dr = dt.NewRow
            For Each pr As System.Reflection.PropertyInfo In props
                ' A property that is Nothing, such as an unset PriKey or a missing timestamp, is
                ' stored as DBNull.Value, which is how a DataTable marks a missing value.
                If pr.GetValue(tmpExampleTable, Nothing) Is Nothing Then
                    dr.Item(pr.Name) = DBNull.Value
                Else
                    dr.Item(pr.Name) = pr.GetValue(tmpExampleTable, Nothing)
                End If
            Next
            ' Rows are added in list order, so row i of the table corresponds to item i of the
            ' list.
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        props = Nothing
        Return dt
    End Function

#End Region

End Class

End Namespace
