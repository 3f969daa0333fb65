#Region "Namespace"
Imports System
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.DataAccessLayer
Imports System.Text
#End Region

Namespace DataAccessLayer
Public Class audit_AuditObjectListDalc

#Region "Methods"
    ''' <summary>
    ''' Inserts a Bank.Model.audit_AuditObjectList object into the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>    
    Public Shared Sub Insert(ByVal audit_auditobjectlist As audit_AuditObjectList)
        Dim AuditObjectListId As Integer = 0
        Insert(audit_auditobjectlist, Nothing, String.Empty, AuditObjectListId)
    End Sub

    ''' <summary>
    ''' Inserts a Bank.Model.audit_AuditObjectList object into the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>   
    ''' <param name="connectionStringName">Connection String Name.</param>
    Public Shared Sub Insert(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal connectionStringName As String)
        Dim AuditObjectListId As Integer = 0
        Insert(audit_auditobjectlist, Nothing, connectionStringName, AuditObjectListId)
    End Sub

    ''' <summary>
    ''' Inserts a Bank.Model.audit_AuditObjectList object into the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="AuditObjectListId">Reference parameter.</param>
    Public Shared Sub Insert(ByVal audit_auditobjectlist As audit_AuditObjectList, ByRef AuditObjectListId As Integer)
        Insert(audit_auditobjectlist, Nothing, String.Empty, AuditObjectListId)
    End Sub

    ''' <summary>
    ''' Inserts a Bank.Model.audit_AuditObjectList object into the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>    
    ''' <param name="connectionStringName">Connection String Name.</param>
    ''' <param name="AuditObjectListId">Reference parameter.</param>
    Public Shared Sub Insert(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal connectionStringName As String, ByRef AuditObjectListId As Integer)
        Insert(audit_auditobjectlist, Nothing, connectionStringName, AuditObjectListId)
    End Sub

    ''' <summary>
    ''' Inserts a Bank.Model.audit_AuditObjectList object into the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <param name="AuditObjectListId">Reference parameter.</param>
    Public Shared Sub Insert(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal transaction As DbTransaction, ByRef AuditObjectListId As Integer)
        Insert(audit_auditobjectlist, transaction, String.Empty, AuditObjectListId)
    End Sub

    ''' <summary>
    ''' Inserts a Bank.Model.audit_AuditObjectList object into the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>    
    ''' <param name="transaction">Transaction object.</param>
    ''' <param name="connectionStringName">Connection String Name.</param>
    Public Shared Sub Insert(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim AuditObjectListId As Integer = 0
        Insert(audit_auditobjectlist, transaction, connectionStringName, AuditObjectListId)
    End Sub

    ''' <summary>
    ''' Inserts a Bank.Model.audit_AuditObjectList object into the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>    
    ''' <param name="transaction">Transaction object.</param>   
    Public Shared Sub Insert(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal transaction As DbTransaction)
        Dim AuditObjectListId As Integer = 0
        Insert(audit_auditobjectlist, transaction, String.Empty, AuditObjectListId)
    End Sub

    ''' <summary>
    ''' Inserts a Bank.Model.audit_AuditObjectList object into the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>    
    ''' <param name="AuditObjectListId">Reference parameter.</param>
    ''' <param name="connectionStringName">Connection String Name.</param>
    ''' <param name="transaction">Transaction object.</param>
    Public Shared Sub Insert(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AuditObjectListId As Integer)
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create query.
        Dim cmd As DbCommand
        Dim sqlCmd As New StringBuilder()

        ' Append Columns
        ' [ObjectName]
        ' [IsActive]
        sqlCmd.Append("insert into audit_AuditObjectList(")
        sqlCmd.Append("[ObjectName], [IsActive]")
        ' Append Parameter Name.
        sqlCmd.Append(") values( ")
        sqlCmd.AppendFormat("{0}", db.BuildParameterName("ObjectName"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("IsActive"))
        sqlCmd.Append(")")
        sqlCmd.Append(" select scope_identity()")
        ' Set command type.
        cmd = db.GetSqlStringCommand(sqlCmd.ToString())
        ' Set parameter values
        Dim val As Object
        If (Not audit_auditobjectlist.ObjectName Is Nothing) Then
            val = audit_auditobjectlist.ObjectName
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ObjectName"), DbType.String, val)

        If (audit_auditobjectlist.IsActive.HasValue) Then
            val = audit_auditobjectlist.IsActive
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IsActive"), DbType.Boolean, val)

        Try
            ' Execute query.
            If (transaction Is Nothing) Then
                AuditObjectListId = CInt(db.ExecuteScalar(cmd))
            Else
                AuditObjectListId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Updates a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <returns>An Integer.</returns>
    Public Shared Function Update(ByVal audit_auditobjectlist As audit_AuditObjectList) As Integer
        Return Update(audit_auditobjectlist, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Update(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal transaction As DbTransaction) As Integer
        Return Update(audit_auditobjectlist, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <param name="connectionStringName">Connection String Name.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Update(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(audit_auditobjectlist, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="criteria">An additional filter criteria.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Update(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal criteria As String) As Integer
        Return Update(audit_auditobjectlist, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="criteria">An additional filter criteria.</param>
    ''' <param name="connectionStringName">Connection String Name.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Update(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(audit_auditobjectlist, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="criteria">An additional filter criteria.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Update(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(audit_auditobjectlist, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="criteria">An additional filter criteria.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <param name="connectionStringName">Connection String Name.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Update(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCmd As New StringBuilder()
        If (Not audit_auditobjectlist.ObjectName Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("ObjectName = {0}", db.BuildParameterName("ObjectName"))
        End If
        If (audit_auditobjectlist.IsActive.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
        End If
        If (String.IsNullOrEmpty(sqlCmd.ToString())) Then
            Return 0
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCmd.AppendFormat("  where  AuditObjectListId = {0}", db.BuildParameterName("AuditObjectListId"))
        Else
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If
        sqlCmd.Insert(0, "update audit_AuditObjectList set ")
        cmd = db.GetSqlStringCommand(sqlCmd.ToString())

        If (Not audit_auditobjectlist.ObjectName Is Nothing) Then
            db.AddInParameter(cmd, db.BuildParameterName("ObjectName"), DbType.String, audit_auditobjectlist.ObjectName)
        End If
        If (audit_auditobjectlist.IsActive.HasValue) Then
            db.AddInParameter(cmd, db.BuildParameterName("IsActive"), DbType.Boolean, audit_auditobjectlist.IsActive)
        End If
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(cmd, db.BuildParameterName("AuditObjectListId"), DbType.Int32, audit_auditobjectlist.AuditObjectListId)
        End If
        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Deletes a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Delete(ByVal audit_auditobjectlist As audit_AuditObjectList) As Integer
        Return Delete(audit_auditobjectlist, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Delete(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal transaction As DbTransaction) As Integer
        Return Delete(audit_auditobjectlist, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <param name="connectionStringName">Connection String Name.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Delete(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(audit_auditobjectlist, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="criteria">An additional filter criteria.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="criteria">An additional filter criteria.</param>
    ''' <param name="connectionStringName">Connection String Name.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="criteria">An additional filter criteria.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a Bank.Model.audit_AuditObjectList object in the database.
    ''' </summary>
    ''' <param name="audit_auditobjectlist">Bank.Model.audit_AuditObjectList object.</param>
    ''' <param name="criteria">An additional filter criteria.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <param name="connectionStringName">Connection String Name.</param>
    ''' <returns>An integer.</returns>
    Public Shared Function Delete(ByVal audit_auditobjectlist As audit_AuditObjectList, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sqlCmd As New StringBuilder()
        sqlCmd.AppendFormat("delete from audit_AuditObjectList")
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCmd.AppendFormat(" where AuditObjectListId =  {0}", db.BuildParameterName("AuditObjectListId"))
        Else
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sqlCmd.ToString())
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(cmd, db.BuildParameterName("AuditObjectListId"), DbType.Int32, audit_auditobjectlist.AuditObjectListId)
        End If
        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Selects records from the database.
    ''' </summary>
    ''' <param name="criteria">A filter criteria.</param>
    ''' <param name="connectionStringName">Connection String Name.</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of audit_AuditObjectList)
        Dim sqlCmd As String = "select * from audit_AuditObjectList"
        If (Not String.IsNullOrEmpty(criteria)) Then
            sqlCmd = sqlCmd + " where " + criteria
        End If

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlCmd)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Selects records from the database.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of audit_AuditObjectList)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Selects records from the database.
    ''' </summary>
    ''' <param name="criteria">A filter criteria.</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of audit_AuditObjectList)
        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' Selects a single record from the database.
    ''' </summary>
    ''' <param name="connectionStringName">Connection String Name.</param>
    ''' <returns>A Bank.Model.audit_AuditObjectList object.</returns>
    Public Shared Function RetrieveByKey(ByVal auditobjectlistid As Integer, ByVal connectionStringName As String) As audit_AuditObjectList
        Dim audit_auditobjectlists As List(Of audit_AuditObjectList) = Retrieve(String.Format("AuditObjectListId = {0}", auditobjectlistid), connectionStringName)
        If (audit_auditobjectlists.Count = 0) Then
            Return Nothing
        Else
            Return audit_auditobjectlists(0)
        End If
    End Function

    ''' <summary>
    ''' Selects a single record from the database.
    ''' </summary>  
    ''' <returns>A Bank.Model.audit_AuditObjectList object.</returns>
    Public Shared Function RetrieveByKey(ByVal auditobjectlistid As Integer) As audit_AuditObjectList
        Return RetrieveByKey(auditobjectlistid, String.Empty)
    End Function


    ''' <summary>
    ''' Builds a list of Bank.Model.audit_AuditObjectList objects.
    ''' </summary>
    ''' <param name="dataReader">IDataReader object.</param>
    ''' <returns>A List of Bank.Model.audit_AuditObjectList objects.</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of audit_AuditObjectList)
        Dim audit_auditobjectlists As New List(Of audit_AuditObjectList)()
        Dim audit_auditobjectlist As audit_AuditObjectList
        Do While dataReader.Read()
            audit_auditobjectlist = New audit_AuditObjectList()

            If Not IsDBNull(dataReader("AuditObjectListId")) Then
                audit_auditobjectlist.AuditObjectListId = CInt(dataReader("AuditObjectListId"))
            End If
            If Not IsDBNull(dataReader("ObjectName")) Then
                audit_auditobjectlist.ObjectName = CStr(dataReader("ObjectName"))
            End If
            If Not IsDBNull(dataReader("IsActive")) Then
                audit_auditobjectlist.IsActive = CBool(dataReader("IsActive"))
            End If

            audit_auditobjectlists.Add(audit_auditobjectlist)
        Loop

        Return audit_auditobjectlists
    End Function

    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of audit_AuditObjectList)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim audit_auditobjectlists As New List(Of audit_AuditObjectList)
        Dim audit_auditobjectlist As New audit_AuditObjectList
        Dim dr As DataRow
        Dim objType As Type = audit_auditobjectlist.GetType
        Dim pr As Reflection.PropertyInfo() = objType.GetProperties
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            audit_auditobjectlist = New audit_AuditObjectList
            For Each col As Reflection.PropertyInfo In pr
                If dr.Item(col.Name) Is DBNull.Value Then
                    col.SetValue(audit_auditobjectlist, Nothing, Nothing)
                Else
                    col.SetValue(audit_auditobjectlist, dr.Item(col.Name), Nothing)
                End If
            Next
            audit_auditobjectlists.Add(audit_auditobjectlist)
        Next
        audit_auditobjectlist = Nothing
        pr = Nothing

        Return audit_auditobjectlists
    End Function


    Public Shared Function ToDataTable(ByVal audit_auditobjectlistList As List(Of audit_AuditObjectList)) As DataTable
        If audit_auditobjectlistList.Count = 0 Then
            Return Nothing
        End If
        Dim dr As DataRow
        Dim audit_auditobjectlist As audit_AuditObjectList
        Dim dt As DataTable
        Dim objType As Type = audit_auditobjectlistList(0).GetType
        Dim pr As Reflection.PropertyInfo() = objType.GetProperties
        dt = New DataTable()
        Dim i As Integer = 0
        Do While i < pr.Length
            Dim col As Reflection.PropertyInfo = pr(i)
            If col.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(col.Name, Type.GetType(col.PropertyType.ToString.Substring(col.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(col.Name, col.PropertyType))
            End If
            i += 1
        Loop
        i = 0
        Do While i < audit_auditobjectlistList.Count
            audit_auditobjectlist = audit_auditobjectlistList(i)
            dr = dt.NewRow
            For Each col As Reflection.PropertyInfo In pr
                If col.GetValue(audit_auditobjectlist, Nothing) Is Nothing Then
                    dr.Item(col.Name) = DBNull.Value
                Else
                    dr.Item(col.Name) = col.GetValue(audit_auditobjectlist, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            i += 1
        Loop
        dr = Nothing
        pr = Nothing

        Return dt
    End Function
#End Region

End Class
End Namespace
