Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer
Public Class psd_SSAnalysisLinkDalc

#Region "Internal Methods"

#Region "Insert Method"

    ''' <summary>
    ''' Insert a record in psd_SSAnalysisLink table
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    Public Shared Sub Insert(ByVal psd_ssanalysislink As psd_SSAnalysisLink)
        Insert(psd_ssanalysislink, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Insert a record in psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    Public Shared Sub Insert(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal connectionStringName As String)
        Insert(psd_ssanalysislink, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Insert a record in psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    ''' <param name="SSAnalysisLinkId">Id of the inserted record</param>
    Public Shared Sub Insert(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByRef SSAnalysisLinkId As Integer)
        Insert(psd_ssanalysislink, Nothing, String.Empty, SSAnalysisLinkId)
    End Sub

    ''' <summary>
    ''' Insert a record in psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    ''' <param name="SSAnalysisLinkId">Id of the inserted record</param>
    Public Shared Sub Insert(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal connectionStringName As String, ByRef SSAnalysisLinkId As Integer)
        Insert(psd_ssanalysislink, Nothing, connectionStringName, SSAnalysisLinkId)
    End Sub

    ''' <summary>
    ''' Insert a record in psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    Public Shared Sub Insert(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal transaction As DbTransaction, ByRef SSAnalysisLinkId As Integer)
        Insert(psd_ssanalysislink, transaction, String.Empty, SSAnalysisLinkId)
    End Sub

    ''' <summary>
    ''' Insert a record in psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    Public Shared Sub Insert(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(psd_ssanalysislink, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Insert a record in psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    Public Shared Sub Insert(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal transaction As DbTransaction)
        Insert(psd_ssanalysislink, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Insert a record in psd_SSAnalysisLink table.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    ''' <param name="SSAnalysisLinkId">Id of the inserted record</param>
    Public Shared Sub Insert(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SSAnalysisLinkId As Integer)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder()

        sqlCommand.Append("insert into psd_SSAnalysisLink(")
        sqlCommand.Append("[ObjName], [Range], [RowNumber], [ColNumber]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ObjName"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Range"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("RowNumber"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ColNumber"))
        sqlCommand.Append(")")
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        Dim inValue As Object

        If Not psd_ssanalysislink.ObjName Is Nothing Then
            inValue = psd_ssanalysislink.ObjName
        Else
            inValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ObjName"), DbType.String, inValue)

        If Not psd_ssanalysislink.Range Is Nothing Then
            inValue = psd_ssanalysislink.Range
        Else
            inValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Range"), DbType.String, inValue)

        If psd_ssanalysislink.RowNumber.HasValue Then
            inValue = psd_ssanalysislink.RowNumber
        Else
            inValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("RowNumber"), DbType.Int32, inValue)

        If psd_ssanalysislink.ColNumber.HasValue Then
            inValue = psd_ssanalysislink.ColNumber
        Else
            inValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ColNumber"), DbType.Int32, inValue)


        Try
            If transaction Is Nothing Then
                SSAnalysisLinkId = CInt(db.ExecuteScalar(dbCommand))
            Else
                SSAnalysisLinkId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Update record in the psd_SSAnalysisLink table.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    Public Shared Function Update(ByVal psd_ssanalysislink As psd_SSAnalysisLink) As Integer
        Return Update(psd_ssanalysislink, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Update records in the psd_SSAnalysisLink table.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    Public Shared Function Update(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(psd_ssanalysislink, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Update records in the psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    Public Shared Function Update(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(psd_ssanalysislink, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Update records in the psd_SSAnalysisLink taable.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    ''' <param name="criteria">Criterion for updating records</param>
    Public Shared Function Update(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal criteria As String) As Integer
        Return Update(psd_ssanalysislink, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Update records in the psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    ''' <param name="criteria">Criterion for updating records</param>
    Public Shared Function Update(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(psd_ssanalysislink, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Update records in the psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    ''' <param name="criteria">Criterion for updating records</param>
    ''' <param name="transaction">Transaction object</param>
    Public Shared Function Update(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(psd_ssanalysislink, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Update records in the psd_SSAnalysisLink table. Overloaded method.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">psd_SSAnalysisLink object</param>
    ''' <param name="criteria">Criterion for updating records</param>
    ''' <param name="transaction">Transaction object</param>
    Public Shared Function Update(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder()

        If Not psd_ssanalysislink.ObjName Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ObjName = {0}", db.BuildParameterName("ObjName"))
        End If
        If Not psd_ssanalysislink.Range Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Range = {0}", db.BuildParameterName("Range"))
        End If
        If psd_ssanalysislink.RowNumber.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("RowNumber = {0}", db.BuildParameterName("RowNumber"))
        End If
        If psd_ssanalysislink.ColNumber.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ColNumber = {0}", db.BuildParameterName("ColNumber"))
        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  SSAnalysisLinkId = {0}", db.BuildParameterName("SSAnalysisLinkId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update psd_SSAnalysisLink set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If Not psd_ssanalysislink.ObjName Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ObjName"), DbType.String, psd_ssanalysislink.ObjName)
        End If
        If Not psd_ssanalysislink.Range Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Range"), DbType.String, psd_ssanalysislink.Range)
        End If
        If psd_ssanalysislink.RowNumber.HasValue Then
            If psd_ssanalysislink.RowNumber.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RowNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("RowNumber"), DbType.Int32, psd_ssanalysislink.RowNumber)
            End If
        End If
        If psd_ssanalysislink.ColNumber.HasValue Then
            If psd_ssanalysislink.ColNumber.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ColNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ColNumber"), DbType.Int32, psd_ssanalysislink.ColNumber)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SSAnalysisLinkId"), DbType.Int32, psd_ssanalysislink.SSAnalysisLinkId)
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
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Delete selected recodr from the psd_SSAnalysisLink table.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">Supply the object for the record which is to be deleted </param>
    ''' <remarks>        
    ''' You can Delete a record which is supplied by a psd_SSAnalysisLink object. 
    ''' It will not delete that record if any child table record is present 
    ''' </remarks>
    Public Shared Function Delete(ByVal psd_ssanalysislink As psd_SSAnalysisLink) As Integer
        Return Delete(psd_ssanalysislink, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Delete selected recodr from the psd_SSAnalysisLink table.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">Supply the object for the record which is to be deleted </param>
    ''' <remarks>        
    ''' You can Delete a record which is supplied by a psd_SSAnalysisLink object. 
    ''' It will not delete that record if any child table record is present 
    ''' </remarks>
    Public Shared Function Delete(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal transaction As DbTransaction) As Integer
        Return Delete(psd_ssanalysislink, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Delete selected recodr from the psd_SSAnalysisLink table.
    ''' </summary>
    ''' <param name="psd_ssanalysislink">Supply the object for the record which is to be deleted </param>
    ''' <remarks>        
    ''' You can Delete a record which is supplied by a psd_SSAnalysisLink object. 
    ''' It will not delete that record if any child table record is present 
    ''' </remarks>
    Public Shared Function Delete(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(psd_ssanalysislink, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Delete record(s) from the psd_SSAnalysisLink table as a per criteria.
    ''' </summary>
    ''' <param name="criteria">Criterion for deleting record</param>
    ''' <remarks>
    ''' You can Delete the selected records as per the criteria specified     
    ''' You can delete multiple records with the same value of the criteria. 
    ''' No error will be repoted if no records deleted for the invlaid criteria.
    ''' </remarks>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Delete record(s) from the psd_SSAnalysisLink table as a per criteria.
    ''' </summary>
    ''' <param name="criteria">Criterion for deleting record</param>
    ''' <remarks>
    ''' You can Delete the selected records as per the criteria specified     
    ''' You can delete multiple records with the same value of the criteria. 
    ''' No error will be repoted if no records deleted for the invlaid criteria.
    ''' </remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Delete record(s) from the psd_SSAnalysisLink table as a per criteria.
    ''' </summary>
    ''' <param name="criteria">Criterion for deleting record</param>
    ''' <remarks>
    ''' You can Delete the selected records as per the criteria specified     
    ''' You can delete multiple records with the same value of the criteria. 
    ''' No error will be repoted if no records deleted for the invlaid criteria.
    ''' </remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Delete record(s) from the psd_SSAnalysisLink table as per criteria
    ''' </summary>
    ''' <param name="criteria">Criterion for deleting record</param>
    Public Shared Function Delete(ByVal psd_ssanalysislink As psd_SSAnalysisLink, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder()

        sqlCommand.AppendFormat("delete from psd_SSAnalysisLink")

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where SSAnalysisLinkId =  {0}", db.BuildParameterName("SSAnalysisLinkId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If


        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SSAnalysisLinkId"), DbType.Int32, psd_ssanalysislink.SSAnalysisLinkId)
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
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Methods"


    ''' <summary>
    ''' Retrieve record from the psd_SSAnalysisLink table as per criteria
    ''' </summary>
    ''' <param name="criteria">Criterion for retrieving records</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of psd_SSAnalysisLink)
        Dim db As Database
        Dim dataReader As IDataReader
        Dim sqlCommand As String = "select * from psd_SSAnalysisLink"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        dataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Retrieve all record from the psd_SSAnalysisLink table
    ''' </summary>
    Public Shared Function Retrieve() As List(Of psd_SSAnalysisLink)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' Retrieve record(s) from the psd_SSAnalysisLink table as per criteria
    ''' </summary>
    ''' <param name="criteria">Criterion for retrieving records</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of psd_SSAnalysisLink)

        Return Retrieve(criteria, String.Empty)

    End Function


#End Region

#Region "Retrieve By PrimaryKey Methods"
    ''' <summary>
    ''' Retrive the record from the psd_SSAnalysisLink table as object
    ''' </summary>
    ''' <param name="ssanalysislinkid">Id of the record</param>
    ''' <param name="connectionStringName">Connection string name</param>
    Public Shared Function RetrieveByKey(ByVal ssanalysislinkid As Integer, ByVal connectionStringName As String) As psd_SSAnalysisLink
        Dim psdssanalysislinkList As List(Of psd_SSAnalysisLink) = Retrieve(String.Format("SSAnalysisLinkId = {0}", ssanalysislinkid), connectionStringName)
        If psdssanalysislinkList.Count = 0 Then
            Return Nothing
        End If
        Return psdssanalysislinkList(0)
    End Function

    ''' <summary>
    ''' Retrive the record from the psd_SSAnalysisLink table as object
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal ssanalysislinkid As Integer) As psd_SSAnalysisLink
        Return RetrieveByKey(ssanalysislinkid, String.Empty)
    End Function


#End Region

#End Region

#Region "Private Methods"

    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of psd_SSAnalysisLink)
        Dim psdssanalysislinkList As New List(Of psd_SSAnalysisLink)
        Dim psdssanalysislink As psd_SSAnalysisLink

        While dataReader.Read()
            psdssanalysislink = New psd_SSAnalysisLink()

            If Not IsDBNull(dataReader("SSAnalysisLinkId")) Then
                psdssanalysislink.SSAnalysisLinkId = CType(dataReader("SSAnalysisLinkId"), Int32)
            End If
            If Not IsDBNull(dataReader("ObjName")) Then
                psdssanalysislink.ObjName = CType(dataReader("ObjName"), String)
            End If
            If Not IsDBNull(dataReader("Range")) Then
                psdssanalysislink.Range = CType(dataReader("Range"), String)
            End If
            If Not IsDBNull(dataReader("RowNumber")) Then
                psdssanalysislink.RowNumber = CType(dataReader("RowNumber"), Int32)
            End If
            If Not IsDBNull(dataReader("ColNumber")) Then
                psdssanalysislink.ColNumber = CType(dataReader("ColNumber"), Int32)
            End If

            psdssanalysislinkList.Add(psdssanalysislink)
        End While
        Return psdssanalysislinkList

    End Function


#End Region

#Region "Generate DataTable/List<> Methods"


    ''' <summary>
    ''' Create a List<psd_SSAnalysisLink> from the Datatable.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of psd_SSAnalysisLink)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim psdssanalysislinkList As New List(Of psd_SSAnalysisLink)
        Dim psdssanalysislink As New psd_SSAnalysisLink()
        Dim properties As System.Reflection.PropertyInfo() = psdssanalysislink.GetType().GetProperties()
        For Each dr As DataRow In dt.Rows
            psdssanalysislink = New psd_SSAnalysisLink()
            For Each pi As System.Reflection.PropertyInfo In properties
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(psdssanalysislink, Nothing, Nothing)
                Else
                    pi.SetValue(psdssanalysislink, dr(pi.Name), Nothing)
                End If
            Next

            psdssanalysislinkList.Add(psdssanalysislink)
        Next
        psdssanalysislink = Nothing
        properties = Nothing
        Return psdssanalysislinkList
    End Function

    ''' <summary>
    ''' Create a Datatable from the List<psd_SSAnalysisLink>.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal psd_ssanalysislinkList As List(Of psd_SSAnalysisLink)) As DataTable
        If psd_ssanalysislinkList.Count = 0 Then
            Return Nothing
        End If

        Dim properties As System.Reflection.PropertyInfo() = psd_ssanalysislinkList(0).GetType().GetProperties()
        Dim dt As New DataTable()

        Dim dr As DataRow
        Dim i As Integer = 0

        While i < properties.Length
            Dim pi As System.Reflection.PropertyInfo = properties(i)

            If pi.PropertyType.IsGenericType = True Then
                dt.Columns.Add(New DataColumn(pi.Name, [Type].GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            i = i + 1
        End While
        i = 0
        While i < psd_ssanalysislinkList.Count
            Dim psdssanalysislink As psd_SSAnalysisLink = psd_ssanalysislinkList(i)
            dr = dt.NewRow()
            Dim j As Integer = 0
            While j < properties.Length
                Dim pi As System.Reflection.PropertyInfo = properties(j)
                If pi.GetValue(psdssanalysislink, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(psdssanalysislink, Nothing)
                End If
                j = j + 1
            End While
            dt.Rows.Add(dr)
            i = i + 1
        End While
        dr = Nothing
        properties = Nothing
        Return dt

    End Function

#End Region


End Class
End Namespace
