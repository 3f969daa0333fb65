Imports System.Data.Common
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.DataAccessComponent
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Class of Data Access Componets
''' </summary>
Public Class b_DocumentInSRDalc
#Region "Class b_DocumentInSR Data Access Component Constructors."
    ''' <summary>
    ''' Constructor of Component.
    ''' </summary>
    Public Sub New()

    End Sub
#End Region

#Region "Class b_DocumentInSR Data Access Component Method INSERT."

    ''' <summary>
    ''' This Insert Method uses the Enterprise Library default database.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be saved.</param>
    Public Shared Sub  Insert(ByVal b_documentinsr As b_DocumentInSR)

        Dim documentinsrid As Integer = 0 
        Insert(b_documentinsr, Nothing, String.Empty, documentinsrid)

    End Sub
    ''' <summary>
    ''' This Insert Method uses the Enterprise Library database named by connectionStringName.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be saved.</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param>

    Public Shared Sub  Insert(ByVal b_documentinsr As b_DocumentInSR, ByVal connectionStringName As String)

        Dim documentinsrid As Integer = 0 
        Insert(b_documentinsr, Nothing, connectionStringName, documentinsrid)

    End Sub
    ''' <summary>
    ''' This Insert Method uses the Enterprise Library default database.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be saved.</param>
    Public Shared Sub Insert(ByVal b_documentinsr As b_DocumentInSR, ByRef DocumentInSRId As Integer)

        Insert(b_documentinsr, Nothing, String.Empty, DocumentInSRId)

    End Sub
    ''' <summary>
    ''' This Insert Method uses the Enterprise Library database named by connectionStringName.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be saved.</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param>

    Public Shared Sub Insert(ByVal b_documentinsr As b_DocumentInSR, ByVal connectionStringName As String, ByRef DocumentInSRId As Integer)

        Insert(b_documentinsr, Nothing, connectionStringName, DocumentInSRId)

    End Sub
    ''' <summary>
    ''' This Insert Method uses the Enterprise Library default database.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be saved.</param>
    ''' <param name="transaction">Transaction to be intiated by calling class (to be rollback it by calling class).</param>
    Public Shared Sub Insert(ByVal b_documentinsr As b_DocumentInSR, ByVal transaction As DbTransaction, ByRef DocumentInSRId As Integer)

        Insert(b_documentinsr, transaction, String.Empty, DocumentInSRId)

    End Sub
    ''' <summary>
    ''' This Insert Method uses the Enterprise Library database named by connectionStringName.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be saved.</param>
    ''' <param name="transaction">Transaction to be intiated by calling class (to be rollback it by calling class).</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param>

    Public Shared Sub Insert(ByVal b_documentinsr As b_DocumentInSR, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim documentinsrid As Integer = 0 
        Insert(b_documentinsr, transaction, connectionStringName, documentinsrid)

    End Sub
    ''' <summary>
    ''' This Insert Method uses the Enterprise Library default database.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be saved.</param>
    ''' <param name="transaction">Transaction to be intiated by calling class (to be rollback it by calling class).</param>

    Public Shared Sub  Insert(ByVal b_documentinsr As b_DocumentInSR, ByVal transaction As DbTransaction)

        Dim documentinsrid As Integer = 0 
        Insert(b_documentinsr, transaction, String.Empty, documentinsrid)

    End Sub
    
    ''' <summary>
    ''' This Insert Method uses the Enterprise Library database named by connectionStringName, or the default database.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be saved.</param>
    ''' <param name="transaction">Transaction to be intiated by calling class (to be rollback it by calling class).</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param>

    Public Shared Sub Insert(ByVal b_documentinsr As b_DocumentInSR, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DocumentInSRId As Integer)

        Dim _database As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            _database = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim _dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder

        sqlCommand.Append("insert into b_DocumentInSR(")
        sqlCommand.Append("[DocumentId], [Status], [DocumentReleaseId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", _database.BuildParameterName("DocumentId"))
        sqlCommand.AppendFormat(",{0}", _database.BuildParameterName("Status"))
        sqlCommand.AppendFormat(",{0}", _database.BuildParameterName("DocumentReleaseId"))
        sqlCommand.AppendFormat(",{0}", _database.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", _database.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", _database.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", _database.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        sqlCommand.Append(" select scope_identity()")

        _dbCommand = _database.GetSqlStringCommand(sqlCommand.ToString())

        Dim _DocumentId As Object
        If b_documentinsr.DocumentId.HasValue Then
            _DocumentId = b_documentinsr.DocumentId
        Else
            _DocumentId = DBNull.Value
        End If
        _database.AddInParameter(_dbCommand, _database.BuildParameterName("DocumentId"), DbType.Int32, _DocumentId)

        Dim _Status As Object
        If b_documentinsr.Status.HasValue Then
            _Status = b_documentinsr.Status
        Else
            _Status = DBNull.Value
        End If
        _database.AddInParameter(_dbCommand, _database.BuildParameterName("Status"), DbType.Boolean, _Status)

        Dim _DocumentReleaseId As Object
        If b_documentinsr.DocumentReleaseId.HasValue Then
            _DocumentReleaseId = b_documentinsr.DocumentReleaseId
        Else
            _DocumentReleaseId = DBNull.Value
        End If
        _database.AddInParameter(_dbCommand, _database.BuildParameterName("DocumentReleaseId"), DbType.Int32, _DocumentReleaseId)

        Dim _CreatedBy As Object
        If b_documentinsr.CreatedBy.HasValue Then
            _CreatedBy = b_documentinsr.CreatedBy
        Else
            _CreatedBy = DBNull.Value
        End If
        _database.AddInParameter(_dbCommand, _database.BuildParameterName("CreatedBy"), DbType.Int32, _CreatedBy)

        Dim _CreatedOn As Object
        If b_documentinsr.CreatedOn.HasValue AndAlso b_documentinsr.CreatedOn.Value <> DateTime.MinValue Then
            _CreatedOn = b_documentinsr.CreatedOn
        Else
            _CreatedOn = DBNull.Value
        End If
        _database.AddInParameter(_dbCommand, _database.BuildParameterName("CreatedOn"), DbType.DateTime, _CreatedOn)

        Dim _LastModifiedBy As Object
        If b_documentinsr.LastModifiedBy.HasValue Then
            _LastModifiedBy = b_documentinsr.LastModifiedBy
        Else
            _LastModifiedBy = DBNull.Value
        End If
        _database.AddInParameter(_dbCommand, _database.BuildParameterName("LastModifiedBy"), DbType.Int32, _LastModifiedBy)

        Dim _LastModifiedOn As Object
        If b_documentinsr.LastModifiedOn.HasValue AndAlso b_documentinsr.LastModifiedOn.Value <> DateTime.MinValue Then
            _LastModifiedOn = b_documentinsr.LastModifiedOn
        Else
            _LastModifiedOn = DBNull.Value
        End If
        _database.AddInParameter(_dbCommand, _database.BuildParameterName("LastModifiedOn"), DbType.DateTime, _LastModifiedOn)


        Try

            If transaction Is Nothing Then

                DocumentInSRId = CType(_database.ExecuteScalar(_dbCommand), Integer)

            Else

                DocumentInSRId = CType(_database.ExecuteScalar(_dbCommand, transaction), Integer)

            End If

        Catch ex As Exception

            Throw ex

        Finally

            If transaction Is Nothing Then

                If ((Not (_dbCommand.Connection) Is Nothing) _
                            AndAlso (_dbCommand.Connection.State = ConnectionState.Open)) Then
                    _dbCommand.Connection.Close()

                End If

            End If

        End Try

    End Sub

    
#End Region

#Region "Class b_DocumentInSR Data Access Component Method UPDATE."

    ''' <summary>
    ''' This Update Method updates Model properties (which are not null) using updated values in Model's primary/unique key.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be updated.</param>
    Public Shared Function Update(ByVal b_documentinsr As b_DocumentInSR) As Integer

        Return Update(b_documentinsr, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal b_documentinsr As b_DocumentInSR, ByVal transaction As DbTransaction) As Integer

        Return Update(b_documentinsr, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Update(ByVal b_documentinsr As b_DocumentInSR, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(b_documentinsr, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' This Update Method updates Model properties (which are not null) using updated values in Model's primary/unique key.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be updated.</param>
    ''' <param name="criteria">Model properites update criteria (pass property=|value| then seperator e.g. CustomerId=|DbType.Int32|1001 And prevFYBal=|DbType.Decimal|9999.99)</param>
    Public Shared Function Update(ByVal b_documentinsr As b_DocumentInSR, ByVal criteria As String) As Integer

        Return Update(b_documentinsr, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' This Update Method updates Model properties (which are not null) using updated values in Model's primary/unique key.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be updated.</param>
    ''' <param name="criteria">Model properites update criteria (pass property=|value| then seperator e.g. CustomerId=|DbType.Int32|1001 And prevFYBal=|DbType.Decimal|9999.99)</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param>
    Public Shared Function Update(ByVal b_documentinsr As b_DocumentInSR, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(b_documentinsr, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' This Update Method updates Model properties (which are not null) using updated values in Model's primary/unique key.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be updated.</param>
    ''' <param name="criteria">Model properites update criteria (pass property=DbType.Int32|value| then seperator e.g. CustomerId=|1001 And prevFYBal=|9999.99)</param>
    ''' <param name="transaction">Transaction to be intiated by calling class (to be rollback it by calling class).</param>
    Public Shared Function Update(ByVal b_documentinsr As b_DocumentInSR, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(b_documentinsr, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' This Update Method updates Model properties (which are not null) using updated values in Model's primary/unique key.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having properties to be updated.</param>
    ''' <param name="criteria">Model properites update criteria (pass property=|value| then seperator e.g. CustomerId=|DbType.Int32|1001 And prevFYBal=|DbType.Decimal|9999.99)</param>
    ''' <param name="transaction">Transaction to be intiated by calling class (to be rollback it by calling class).</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param>
    Public Shared Function Update(ByVal b_documentinsr As b_DocumentInSR, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' create a Database object
        Dim _database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder


        If Not b_documentinsr.DocumentId Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DocumentId = {0}", _database.BuildParameterName("DocumentId"))
        End If

        If Not b_documentinsr.Status Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Status = {0}", _database.BuildParameterName("Status"))
        End If

        If Not b_documentinsr.DocumentReleaseId Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DocumentReleaseId = {0}", _database.BuildParameterName("DocumentReleaseId"))
        End If

        If Not b_documentinsr.CreatedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", _database.BuildParameterName("CreatedBy"))
        End If

        If Not b_documentinsr.CreatedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", _database.BuildParameterName("CreatedOn"))
        End If

        If Not b_documentinsr.LastModifiedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", _database.BuildParameterName("LastModifiedBy"))
        End If

        If Not b_documentinsr.LastModifiedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", _database.BuildParameterName("LastModifiedOn"))
        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  DocumentInSRId = {0}", _database.BuildParameterName("DocumentInSRId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update b_DocumentInSR set ")

        ' create a wrapper for the SQL Statement
        _dbCommand = _database.GetSqlStringCommand(sqlCommand.ToString)

        If Not b_documentinsr.DocumentId Is Nothing Then
            If b_documentinsr.DocumentId.Value = Integer.MinValue Then
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("DocumentId"), DbType.Int32, DBNull.Value)
            Else
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("DocumentId"), DbType.Int32, b_documentinsr.DocumentId)
            End If
        End If
            
        If Not b_documentinsr.Status Is Nothing Then
            _database.AddInParameter(_dbCommand, _database.BuildParameterName("Status"), DbType.Boolean, b_documentinsr.Status)
        End If
            
        If Not b_documentinsr.DocumentReleaseId Is Nothing Then
            If b_documentinsr.DocumentReleaseId.Value = Integer.MinValue Then
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("DocumentReleaseId"), DbType.Int32, DBNull.Value)
            Else
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("DocumentReleaseId"), DbType.Int32, b_documentinsr.DocumentReleaseId)
            End If
        End If
            
        If Not b_documentinsr.CreatedBy Is Nothing Then
            If b_documentinsr.CreatedBy.Value = Integer.MinValue Then
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("CreatedBy"), DbType.Int32, b_documentinsr.CreatedBy)
            End If
        End If
            
        If Not b_documentinsr.CreatedOn Is Nothing Then
            If b_documentinsr.CreatedOn.Value = Date.MinValue Then
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("CreatedOn"), DbType.DateTime, b_documentinsr.CreatedOn)
            End If
        End If
            
        If Not b_documentinsr.LastModifiedBy Is Nothing Then
            If b_documentinsr.LastModifiedBy.Value = Integer.MinValue Then
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("LastModifiedBy"), DbType.Int32, b_documentinsr.LastModifiedBy)
            End If
        End If
            
        If Not b_documentinsr.LastModifiedOn Is Nothing Then
            If b_documentinsr.LastModifiedOn.Value = Date.MinValue Then
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                _database.AddInParameter(_dbCommand, _database.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_documentinsr.LastModifiedOn)
            End If
        End If
            

        If String.IsNullOrEmpty(criteria) Then
            _database.AddInParameter(_dbCommand, _database.BuildParameterName("DocumentInSRId"), DbType.Int32, b_documentinsr.DocumentInSRId)

        End If


        Try

            If transaction Is Nothing Then

                Return _database.ExecuteNonQuery(_dbCommand)

            Else

                Return _database.ExecuteNonQuery(_dbCommand, transaction)

            End If

        Catch ex As Exception

            Throw ex

        Finally

            If transaction Is Nothing Then

                If ((Not (_dbCommand.Connection) Is Nothing) _
                        AndAlso (_dbCommand.Connection.State = ConnectionState.Open)) Then

                    _dbCommand.Connection.Close()
                End If
            End If

        End Try

    End Function

#End Region

#Region "Class b_DocumentInSR Data Access Component Method DELETE."

    ''' <summary>
    ''' This Delete Method deletes Model properties from model's primary/unique key.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having primary key to be deleted.</param>
    Public Shared Function Delete(ByVal b_documentinsr As b_DocumentInSR) As Integer

        Return Delete(b_documentinsr, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal b_documentinsr As b_DocumentInSR, ByVal transaction As DbTransaction) As Integer

        Return Delete(b_documentinsr, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal b_documentinsr As b_DocumentInSR, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(b_documentinsr, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' This Delete Method deletes Model properties from model's primary/unique key.
    ''' </summary>
    ''' <param name="criteria">Model properites delete criteria (pass property=|value| then seperator e.g. CustomerId=|DbType.Int32|1001 And prevFYBal=|DbType.Decimal|9999.99)</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' This Delete Method deletes Model properties from model's primary/unique key.
    ''' </summary>
    ''' <param name="criteria">Model properites delete criteria (pass property=|value| then seperator e.g. CustomerId=|DbType.Int32|1001 And prevFYBal=|DbType.Decimal|9999.99)</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' This Delete Method deletes Model properties from model's primary/unique key.
    ''' </summary>
    ''' <param name="criteria">Model properites delete criteria (pass property=|value| then seperator e.g. CustomerId=|DbType.Int32|1001 And prevFYBal=|DbType.Decimal|9999.99)</param>
    ''' <param name="transaction">Transaction to be intiated by calling class (to be rollback it by calling class).</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' This Delete Method deletes Model properties from model's primary/unique key.
    ''' </summary>
    ''' <param name="b_documentinsr">Model having primary key to be deleted.</param>
    ''' <param name="criteria">Model properites delete criteria (pass property=|value| then seperator e.g. CustomerId=|DbType.Int32|1001 And prevFYBal=|DbType.Decimal|9999.99)</param>
    ''' <param name="transaction">Transaction to be intiated by calling class (to be rollback it by calling class).</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param>
    Public Shared Function Delete(ByVal b_documentinsr As b_DocumentInSR, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' create a Database object
        Dim _database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from b_DocumentInSR")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where DocumentInSRId =  {0}", _database.BuildParameterName("DocumentInSRId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' create a wrapper for the SQL Statement
        _dbCommand = _database.GetSqlStringCommand(sqlCommand.ToString)

        If String.IsNullOrEmpty(criteria) Then
            _database.AddInParameter(_dbCommand, _database.BuildParameterName("DocumentInSRId"), DbType.Int32, b_documentinsr.DocumentInSRId)

        End If

        Try

            If transaction Is Nothing Then

                Return _database.ExecuteNonQuery(_dbCommand)

            Else

                Return _database.ExecuteNonQuery(_dbCommand, transaction)

            End If


        Catch ex As Exception

            Throw ex

        Finally

            If transaction Is Nothing Then

                If ((Not (_dbCommand.Connection) Is Nothing) _
                        AndAlso (_dbCommand.Connection.State = ConnectionState.Open)) Then

                    _dbCommand.Connection.Close()

                End If

            End If

        End Try

    End Function

#End Region

#Region "Class b_DocumentInSR Data Access Component Method SELECT."

    ''' <summary>
    ''' This Select Method selects Model properties based on provided criteria.
    ''' </summary>  
    ''' <param name="criteria">Model properites select criteria (pass property=|value| then seperator e.g. CustomerId=|DbType.Int32|1001 And prevFYBal=|DbType.Decimal|9999.99)</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param> 
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_DocumentInSR)

        Dim SqlCommand As String = "select * from b_DocumentInSR"
        If Not String.IsNullOrEmpty(criteria) Then
            SqlCommand &= " where " & criteria
        End If

        ' create a Database object
        Dim _database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _IDataReader As IDataReader = Nothing

        Try

            _IDataReader = _database.ExecuteReader(CommandType.Text, SqlCommand)

            Return BuildList(_IDataReader)

        Catch ex As Exception

            Throw ex

        Finally

            If Not (_IDataReader Is Nothing) AndAlso _IDataReader.IsClosed = False Then
                _IDataReader.Close()
            End If

        End Try

    End Function

    Public Shared Function Retrieve() As List(Of b_DocumentInSR)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' This Select Method selects Model properties based on provided criteria.
    ''' </summary>  
    ''' <param name="criteria">Model properites select criteria (pass property=|value| then seperator e.g. CustomerId=|DbType.Int32|1001 And prevFYBal=|DbType.Decimal|9999.99)</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_DocumentInSR)

        Return Retrieve(criteria, String.Empty)

    End Function
 
    Public Shared Function RetrieveByKey(ByVal documentinsrid As Integer) As b_DocumentInSR

        Return RetrieveByKey(documentinsrid, String.Empty)

    End Function

    ''' <summary>
    ''' This Select Method selects Model properties based on primary/unique key.
    ''' </summary>  
    ''' <param name="documentinsrid">key for selecting Model object.</param>
    ''' <param name="connectionStringName">connectionStringName of enterpriselibrary.config.</param>
    Public Shared Function RetrieveByKey(ByVal documentinsrid As Integer, ByVal connectionStringName As String) As b_DocumentInSR
        Dim _b_DocumentInSRList As List(Of b_DocumentInSR) = Retrieve(String.Format("DocumentInSRId = {0}", documentinsrid), connectionStringName)

        If _b_DocumentInSRList.Count = 0 Then
            Return Nothing
        End If

        Return _b_DocumentInSRList(0)
    End Function

    ''' <summary>
    ''' This Method create model list from input DataReader
    ''' </summary>  
    ''' <param name="dataReader">Input DataReader containing resultset.</param>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_DocumentInSR)

        Dim _b_DocumentInSRogList As New List(Of b_DocumentInSR)

        While dataReader.Read()

            Dim _b_DocumentInSR As New b_DocumentInSR
            If Not IsDBNull(dataReader("DocumentInSRId")) Then _b_DocumentInSR.DocumentInSRId = CType(dataReader("DocumentInSRId"), Integer)
            If Not IsDBNull(dataReader("DocumentId")) Then _b_DocumentInSR.DocumentId = CType(dataReader("DocumentId"), Integer)
            If Not IsDBNull(dataReader("Status")) Then _b_DocumentInSR.Status = CType(dataReader("Status"), Boolean)
            If Not IsDBNull(dataReader("DocumentReleaseId")) Then _b_DocumentInSR.DocumentReleaseId = CType(dataReader("DocumentReleaseId"), Integer)
            If Not IsDBNull(dataReader("CreatedBy")) Then _b_DocumentInSR.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then _b_DocumentInSR.CreatedOn = CType(dataReader("CreatedOn"), Date)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then _b_DocumentInSR.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then _b_DocumentInSR.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)

            _b_DocumentInSRogList.Add(_b_DocumentInSR)

        End While

        Return _b_DocumentInSRogList

    End Function

 
    ''' <summary>
    ''' This Method Converts DataTable To ModelList.
    ''' </summary>  
    ''' <param name="dt">Input DataTable containing resultset.</param>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_DocumentInSR)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim _b_DocumentInSRList As New List(Of b_DocumentInSR)

        Dim _b_DocumentInSR As New b_DocumentInSR

        Dim _PropertyInfoList() As PropertyInfo = _b_DocumentInSR.GetType().GetProperties()

        For indexOfdataRow As Integer = 0 To dt.Rows.Count - 1

            Dim dr As DataRow = dt.Rows(indexOfdataRow)

            _b_DocumentInSR = New b_DocumentInSR()

            For Each _PropertyInfo As PropertyInfo In _PropertyInfoList

                If (dr(_PropertyInfo.Name) Is DBNull.Value) Then
                    _PropertyInfo.SetValue(_b_DocumentInSR, Nothing, Nothing)
                Else
                    _PropertyInfo.SetValue(_b_DocumentInSR, dr(_PropertyInfo.Name), Nothing)
                End If

            Next

            _b_DocumentInSRList.Add(_b_DocumentInSR)

        Next

        _b_DocumentInSR = Nothing
        _PropertyInfoList = Nothing

        Return _b_DocumentInSRList

    End Function


    ''' <summary>
    ''' This Method Converts ModelList To DataTable
    ''' </summary>
    ''' <param name="b_documentinsrList">Input Model list containing rusultset.</param>
    Public Shared Function ToDataTable(ByVal b_documentinsrList As List(Of b_DocumentInSR)) As DataTable

        If (b_documentinsrList.Count = 0) Then
            Return Nothing
        End If

        Dim _PropertyInfoList() As PropertyInfo = b_documentinsrList(0).GetType().GetProperties()

        Dim _DataTable As New DataTable

        Dim _DataRow As DataRow

        Dim _IndexOfPropertyInfo As Integer = 0

        Do While (_IndexOfPropertyInfo < _PropertyInfoList.Length)

            ' create the columns
            Dim _PropertyInfo As PropertyInfo = _PropertyInfoList(_IndexOfPropertyInfo)

            If _PropertyInfo.PropertyType.IsGenericType Then
                _DataTable.Columns.Add(New DataColumn(_PropertyInfo.Name, Type.GetType(_PropertyInfo.PropertyType.ToString().Substring(_PropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                _DataTable.Columns.Add(New DataColumn(_PropertyInfo.Name, _PropertyInfo.PropertyType))
            End If
            _IndexOfPropertyInfo = (_IndexOfPropertyInfo + 1)

        Loop

        _IndexOfPropertyInfo = 0

        Do While (_IndexOfPropertyInfo < b_documentinsrList.Count)

            Dim _b_DocumentInSR As b_DocumentInSR = b_documentinsrList(_IndexOfPropertyInfo)

            ' create the row
            _DataRow = _DataTable.NewRow

            ' now set the data for the row
            For Each _PropertyInfo As PropertyInfo In _PropertyInfoList
                If (_PropertyInfo.GetValue(_b_DocumentInSR, Nothing) Is Nothing) Then
                    _DataRow(_PropertyInfo.Name) = DBNull.Value
                Else
                    _DataRow(_PropertyInfo.Name) = _PropertyInfo.GetValue(_b_DocumentInSR, Nothing)
                End If

            Next

            ' now add the row to the table
            _DataTable.Rows.Add(_DataRow)

            _IndexOfPropertyInfo = (_IndexOfPropertyInfo + 1)

        Loop

        _DataRow = Nothing
        _PropertyInfoList = Nothing

        Return _DataTable

    End Function


#End Region

End Class
End Namespace
