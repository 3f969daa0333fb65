Imports System.Data

Imports Microsoft.VisualBasic
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Maps the rp_CalculateBalances table to the model class through shared methods that build SQL
''' text at run time and run it through Enterprise Library's Database. Insert, Update and Delete
''' each have thin overloads that fill in defaults and forward to one full method. That method picks
''' the database from a connection string name (empty means the configured default) and runs the
''' command with or without the caller's DbTransaction. When no transaction was given, it closes the
''' command's connection in Finally. Retrieve reads rows through a reader that BuildList turns into
''' model objects, while ToListOfObjects and ToDataTable convert between lists and DataTables by
''' matching public property names to column names via reflection.
''' </summary>
Public Class rp_CalculateBalancesDalc

    ''' <summary>
    ''' Overloads without a ByRef CalBalId pass a local newId that is then discarded, so the
    ''' generated key never reaches the caller. Overloads without a connection name pass
    ''' String.Empty, which the full Insert treats as the configured default.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances)
        Dim newId As Int32 = 0
        Insert(rp_calculatebalances, Nothing, String.Empty, newId)
    End Sub
    Public Shared Sub Insert(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal connectionStringName As String)
        Dim newId As Int32 = 0
        Insert(rp_calculatebalances, Nothing, connectionStringName, newId)
    End Sub
    ''' <summary>
    ''' Use these overloads, or the full one, when the new row's identity is needed; it is written
    ''' back to the ByRef variable only, and the entity's own CalBalId property is left unchanged.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByRef CalBalId As Int32)
        Insert(rp_calculatebalances, Nothing, String.Empty, CalBalId)
    End Sub
    Public Shared Sub Insert(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal connectionStringName As String, ByRef CalBalId As Int32)
        Insert(rp_calculatebalances, Nothing, connectionStringName, CalBalId)
    End Sub
    Public Shared Sub Insert(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal transaction As DbTransaction, ByRef CalBalId As Int32)
        Insert(rp_calculatebalances, transaction, String.Empty, CalBalId)
    End Sub
    Public Shared Sub Insert(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim newId As Int32 = 0
        Insert(rp_calculatebalances, transaction, connectionStringName, newId)
    End Sub

    Public Shared Sub Insert(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal transaction As DbTransaction)
        Dim newId As Int32 = 0
        Insert(rp_calculatebalances, transaction, String.Empty, newId)
    End Sub

    ''' <summary>
    ''' Builds a parameterized insert for Code and BalanceType only; CalBalId is left to the
    ''' database and read back in the same batch. With a transaction, the command runs inside it and
    ''' the connection is not closed here.
    ''' </summary>
    Public Shared Sub Insert(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CalBalId As Int32)

        Dim myDb As Database
        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName; Update, Delete
        ' and Retrieve repeat this same choice.
        If String.IsNullOrEmpty(connectionStringName) Then
            myDb = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            myDb = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbcmd As DbCommand
        Dim paramValue As [Object]
        Dim sbCommandText As New StringBuilder()
        sbCommandText.Append("insert into rp_CalculateBalances(")
        sbCommandText.Append("[Code], [BalanceType]")
        sbCommandText.Append(") values( ")

        ' Placeholders come from BuildParameterName so they carry the provider's prefix and match
        ' the names later given to AddInParameter; on SQL Server, Code becomes @Code.
        sbCommandText.AppendFormat("{0}", myDb.BuildParameterName("Code"))
        sbCommandText.AppendFormat(", {0}", myDb.BuildParameterName("BalanceType"))
        sbCommandText.Append(")")
        ' Appending select scope_identity() makes the batch return the identity generated by this
        ' insert in the current scope, which ExecuteScalar reads from the first column of the
        ' first row.
        sbCommandText.Append(" select scope_identity()")
        dbcmd = myDb.GetSqlStringCommand(sbCommandText.ToString())
        ' Unlike Update, Insert always sends both parameters, mapping Nothing to DBNull.Value so
        ' the column is written as null.
        If (rp_calculatebalances.Code IsNot Nothing) Then
            paramValue = rp_calculatebalances.Code
        Else
            paramValue = DBNull.Value
        End If
        myDb.AddInParameter(dbcmd, myDb.BuildParameterName("Code"), DbType.String, paramValue)

        If (rp_calculatebalances.BalanceType IsNot Nothing) Then
            paramValue = rp_calculatebalances.BalanceType
        Else
            paramValue = DBNull.Value
        End If
        myDb.AddInParameter(dbcmd, myDb.BuildParameterName("BalanceType"), DbType.String, paramValue)

        Try
            If transaction Is Nothing Then
                ' scope_identity returns a numeric value, so CInt narrows it to Int32 before it is
                ' stored in CalBalId.
                CalBalId = CInt(myDb.ExecuteScalar(dbcmd))
            Else
                CalBalId = CInt(myDb.ExecuteScalar(dbcmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied; with a transaction
            ' it belongs to the caller, who still needs it open for further commands and the
            ' commit.
            If transaction Is Nothing AndAlso dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Overloads without a criteria argument pass Nothing, so the full Update matches the row by
    ''' the entity's CalBalId; those without a connection name use the configured default.
    ''' </summary>
    Public Shared Function Update(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances) As Int32
        Return Update(rp_calculatebalances, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal transaction As DbTransaction) As Int32
        Return Update(rp_calculatebalances, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Update(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Return Update(rp_calculatebalances, Nothing, transaction, connectionStringName)
    End Function
    Public Shared Function Update(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal criteria As String) As Int32
        Return Update(rp_calculatebalances, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Return Update(rp_calculatebalances, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Update(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Return Update(rp_calculatebalances, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Returns the number of rows affected. Only properties that are not Nothing enter the set
    ''' clause, so Update cannot clear a column to null; the entity's CalBalId is the key only when
    ''' criteria is empty.
    ''' </summary>
    Public Shared Function Update(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim myDb As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            myDb = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            myDb = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbcmd As DbCommand
        Dim sbCommandText As New StringBuilder()
        If (rp_calculatebalances.Code IsNot Nothing) Then
            ' A comma is added only when an assignment is already present, so a lone BalanceType
            ' yields BalanceType = @BalanceType with no leading comma.
            If (Not String.IsNullOrEmpty(sbCommandText.ToString())) Then
                sbCommandText.Append(", ")
            End If
            sbCommandText.AppendFormat("Code = {0}", myDb.BuildParameterName("Code"))
        End If
        If (rp_calculatebalances.BalanceType IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sbCommandText.ToString())) Then
                sbCommandText.Append(", ")
            End If
            sbCommandText.AppendFormat("BalanceType = {0}", myDb.BuildParameterName("BalanceType"))
        End If
        ' With both Code and BalanceType Nothing there is nothing to set, so 0 is returned without
        ' touching the database, the same value as an update that matched no rows.
        If String.IsNullOrEmpty(sbCommandText.ToString()) Then
            Return 0
        End If
        ' A non-empty criteria is appended verbatim as the where-clause text and no key parameter
        ' is added, so it must be complete SQL over this table's columns and may match many rows.
        If String.IsNullOrEmpty(criteria) Then
            sbCommandText.AppendFormat("  where  CalBalId = {0}", myDb.BuildParameterName("CalBalId"))
        Else
            sbCommandText.AppendFormat(" where {0}", criteria)
        End If
        ' The update prefix is inserted last so the emptiness check above sees only the
        ' assignments. With Code "A", BalanceType Nothing and no criteria on SQL Server, the text
        ' is: update rp_CalculateBalances set Code = @Code  where  CalBalId = @CalBalId.
        sbCommandText.Insert(0, "update rp_CalculateBalances set ")

        dbcmd = myDb.GetSqlStringCommand(sbCommandText.ToString())
        ' Parameters are added under the same Nothing tests used to build the text, so each
        ' placeholder gets exactly one parameter.
        If (rp_calculatebalances.Code IsNot Nothing) Then
            myDb.AddInParameter(dbcmd, myDb.BuildParameterName("Code"), DbType.String, rp_calculatebalances.Code)
        End If
        If (rp_calculatebalances.BalanceType IsNot Nothing) Then
            myDb.AddInParameter(dbcmd, myDb.BuildParameterName("BalanceType"), DbType.String, rp_calculatebalances.BalanceType)
        End If
        If String.IsNullOrEmpty(criteria) Then
            myDb.AddInParameter(dbcmd, myDb.BuildParameterName("CalBalId"), DbType.Int32, rp_calculatebalances.CalBalId)
        End If

        Try
            If transaction Is Nothing Then
                Return myDb.ExecuteNonQuery(dbcmd)
            Else
                Return myDb.ExecuteNonQuery(dbcmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Key-based overloads read CalBalId from the entity; criteria-based ones pass Nothing for the
    ''' entity, so their criteria must be non-empty or the full Delete dereferences the Nothing
    ''' entity.
    ''' </summary>
    Public Shared Function Delete(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances) As Int32
        Return Delete(rp_calculatebalances, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Delete(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal transaction As DbTransaction) As Int32
        Return Delete(rp_calculatebalances, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Delete(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Return Delete(rp_calculatebalances, Nothing, transaction, connectionStringName)
    End Function
    Public Shared Function Delete(ByVal criteria As String) As Int32
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Deletes either the row keyed by the entity's CalBalId or every row matched by criteria,
    ''' returning the affected count; rp_calculatebalances may be Nothing only when criteria is
    ''' non-empty.
    ''' </summary>
    Public Shared Function Delete(ByVal rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim myDb As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            myDb = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            myDb = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbcmd As DbCommand
        Dim sbCommandText As New StringBuilder()
        sbCommandText.AppendFormat("delete from rp_CalculateBalances")
        If String.IsNullOrEmpty(criteria) Then
            sbCommandText.AppendFormat(" where CalBalId =  {0}", myDb.BuildParameterName("CalBalId"))
        Else
            sbCommandText.AppendFormat(" where {0}", criteria)
        End If

        dbcmd = myDb.GetSqlStringCommand(sbCommandText.ToString())

        If String.IsNullOrEmpty(criteria) Then
            myDb.AddInParameter(dbcmd, myDb.BuildParameterName("CalBalId"), DbType.Int32, rp_calculatebalances.CalBalId)
        End If

        Try
            If transaction Is Nothing Then
                Return myDb.ExecuteNonQuery(dbcmd)
            Else
                Return myDb.ExecuteNonQuery(dbcmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns all rows when criteria is empty, otherwise the rows matched by the criteria text
    ''' placed after where; no rows gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.rp_CalculateBalances)
        Dim sbCmdText As String
        Dim myDb As Database
        Dim dbDataReader As DbDataReader

        sbCmdText = "select * from rp_CalculateBalances"
        If (Not String.IsNullOrEmpty(criteria)) Then
            sbCmdText = sbCmdText & " where " & criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            myDb = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            myDb = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        dbDataReader = Nothing
        ' The reader is opened inside Try so Finally closes it whether BuildList succeeds or
        ' throws; the Nothing check covers an ExecuteReader that failed before returning.
        Try
            dbDataReader = myDb.ExecuteReader(CommandType.Text, sbCmdText)
            Return BuildList(dbDataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dbDataReader IsNot Nothing AndAlso Not dbDataReader.IsClosed Then
                dbDataReader.Close()
            End If
        End Try

    End Function
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.rp_CalculateBalances)
        Return Retrieve(String.Empty, String.Empty)
    End Function
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.rp_CalculateBalances)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Formats the key into criteria text, e.g. 7 gives CalBalId = 7, then returns the first
    ''' matching object or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal calbalid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.rp_CalculateBalances
        Dim myList As List(Of Pelravia.Bank.Model.rp_CalculateBalances) = Retrieve(String.Format("CalBalId = {0}", calbalid), connectionStringName)
        If (myList.Count = 0) Then
            Return Nothing
        End If
        Return myList.Item(0)
    End Function
    Public Shared Function RetrieveByKey(ByVal calbalid As Integer) As Pelravia.Bank.Model.rp_CalculateBalances
        Return RetrieveByKey(calbalid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads to the end of the reader, creating one object per row; columns are read by name, so
    ''' the result must contain CalBalId, Code and BalanceType, and a DBNull leaves that property at
    ''' Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.rp_CalculateBalances)
        Dim myList As New List(Of Pelravia.Bank.Model.rp_CalculateBalances)
        Dim rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances
        While dataReader.Read()
            rp_calculatebalances = New Pelravia.Bank.Model.rp_CalculateBalances
            If Not IsDBNull(dataReader("CalBalId")) Then
                rp_calculatebalances.CalBalId = CType(dataReader("CalBalId"), Integer)
            End If
            If Not IsDBNull(dataReader("Code")) Then
                rp_calculatebalances.Code = CType(dataReader("Code"), String)
            End If
            If Not IsDBNull(dataReader("BalanceType")) Then
                rp_calculatebalances.BalanceType = CType(dataReader("BalanceType"), String)
            End If
            myList.Add(rp_calculatebalances)
        End While
        Return myList
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, for a table with no rows. Each public property of the
    ''' model needs a same-named column in dt or the dr(pi.Name) lookup throws, and values are
    ''' assigned as stored, so column types must suit the property types.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.rp_CalculateBalances)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        Else
            Dim objectList As New List(Of Pelravia.Bank.Model.rp_CalculateBalances)
            Dim entity As New Pelravia.Bank.Model.rp_CalculateBalances
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim entityProperties As Reflection.PropertyInfo() = entity.[GetType]().GetProperties()
            Dim i As Integer = 0
            While i < dt.Rows.Count
                Dim dr As DataRow = dt.Rows(i)
                entity = New Pelravia.Bank.Model.rp_CalculateBalances
                For Each pi As Reflection.PropertyInfo In entityProperties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(entity, Nothing, Nothing)
                    Else
                        pi.SetValue(entity, dr(pi.Name), Nothing)
                    End If
                Next
                objectList.Add(entity)
                i = i + 1
            End While
            entity = Nothing
            entityProperties = Nothing
            Return objectList
        End If
    End Function
    ''' <summary>
    ''' Returns Nothing for an empty list. Columns come from the public properties of the first
    ''' element's runtime type, and every element is read through those same PropertyInfo objects.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal rp_calculatebalancesList As List(Of Pelravia.Bank.Model.rp_CalculateBalances)) As DataTable
        If (rp_calculatebalancesList.Count = 0) Then
            Return Nothing
        Else
            Dim rp_calculatebalancesProperties As Reflection.PropertyInfo() = rp_calculatebalancesList(0).[GetType]().GetProperties()
            Dim dt As New DataTable
            Dim i As Integer = 0
            While i < rp_calculatebalancesProperties.Length
                Dim pi As Reflection.PropertyInfo = rp_calculatebalancesProperties(i)
                ' For a generic type such as Nullable, the type argument is cut from the type's
                ' name, so System.Nullable`1[System.Int32] becomes System.Int32, which
                ' Type.GetType resolves ignoring case and without throwing; the column then gets
                ' the underlying type.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                i += 1
            End While
            Dim newRow As DataRow
            i = 0
            While i < rp_calculatebalancesList.Count
                Dim rp_calculatebalances As Pelravia.Bank.Model.rp_CalculateBalances = rp_calculatebalancesList(i)
                newRow = dt.NewRow()
                For Each pi As Reflection.PropertyInfo In rp_calculatebalancesProperties
                    ' Nothing values, including empty Nullable properties, are stored as
                    ' DBNull.Value.
                    If pi.GetValue(rp_calculatebalances, Nothing) Is Nothing Then
                        newRow(pi.Name) = DBNull.Value
                    Else
                        newRow(pi.Name) = pi.GetValue(rp_calculatebalances, Nothing)
                    End If
                Next
                dt.Rows.Add(newRow)
                i += 1
            End While
            newRow = Nothing
            rp_calculatebalancesProperties = Nothing
            Return dt
        End If
    End Function

End Class



End Namespace
