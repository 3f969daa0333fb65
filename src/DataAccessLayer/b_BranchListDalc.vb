#Region "Namespace Region"

Imports System.Data.Common
Imports System.Text
Imports System.Data.SqlTypes
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
	'''<summary>
    '''This class is used to perform database operations such as data insertion,updation,deletion and retrieval.
    '''</summary>
Public Class b_BranchListDalc
#Region "Insert Method"

'''<summary>
'''This method inserts a record into the b_BranchList table.
'''</summary>
'''<param name="b_branchlist">Represent record to insert</param>
	Public Shared Sub Insert( b_branchlist As b_BranchList)
         Dim BranchListId as integer = 0
	     Insert(b_branchlist,nothing,String.Empty,BranchListId)

	End Sub

    '''<summary>
    '''This method inserts a record into the b_BranchList table.
    '''</summary>
    '''<param name="b_branchlist">Represent record to insert</param>
    '''<param name="connectionStringName">Name of the connection string to use</param> 
    Public Shared Sub Insert(b_branchlist As b_BranchList,connectionStringName as string)
        Dim BranchListId as integer = 0
        Insert(b_branchlist,nothing,connectionStringName,BranchListId)
    End Sub

    '''<summary>
    '''This method inserts a record into the b_BranchList table.
    '''</summary>
    '''<param name="b_branchlist">Represent record to insert</param>
    '''<param name="BranchListId">This is return parameter</param> 
    Public Shared Sub Insert(b_branchlist As b_BranchList,ByRef BranchListId as integer)
        Insert(b_branchlist,nothing,String.Empty,BranchListId)
    End Sub

    '''<summary>
    '''This method inserts a record into the b_BranchList table.
    '''</summary>
    '''<param name="b_branchlist">Represent record to insert</param>
    '''<param name="connectionStringName">Name of the connection string to use</param> 
    '''<param name="BranchListId">This is return parameter</param> 
    Public Shared Sub Insert(b_branchlist As b_BranchList,connectionStringName as string,ByRef BranchListId as integer)
        Insert(b_branchlist,nothing,connectionStringName,BranchListId)
    End Sub

    '''<summary>
    '''This method inserts a record into the b_BranchList table.
    '''A transaction is used to complete the operation.
    '''</summary>
    '''<param name="b_branchlist">Represent records to insert</param>
    '''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
    '''<param name="BranchListId">This is return parameter</param> 
    Public Shared Sub Insert(b_branchlist As b_BranchList, transaction As DbTransaction, ByRef BranchListId as integer)
        Insert(b_branchlist,transaction,String.Empty,BranchListId)
    End Sub

    '''<summary>
    '''This method inserts a record into the b_BranchList table.
    '''A transaction is used to complete the operation.
    '''</summary>
    '''<param name="b_branchlist">Represent records to insert</param>
    '''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
    '''<param name="connectionStringName">Name of the connection string to use</param> 
    Public Shared Sub Insert(b_branchlist As b_BranchList, transaction As DbTransaction,connectionStringName as string)
        Dim BranchListId as integer = 0
        Insert(b_branchlist,transaction,connectionStringName,BranchListId)
    End Sub
    '''<summary>
    '''This method inserts a record into the b_BranchList table.
    '''A transaction is used to complete the operation.
    '''</summary>
    '''<param name="b_branchlist">Represent records to insert</param>
    '''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
    Public Shared Sub Insert(b_branchlist As b_BranchList, transaction As DbTransaction)
        Dim BranchListId as integer = 0
        Insert(b_branchlist,transaction,String.Empty,BranchListId)
    End Sub

    '''<summary>
    '''This method inserts a record into the b_BranchList table.
    '''A transaction is used to complete the operation.
    '''</summary>
    '''<param name="b_branchlist">Represent records to insert</param>
    '''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
    '''<param name="connectionStringName">Name of the connection string to use</param> 
    '''<param name="BranchListId">This is return parameter</param> 
    Public Shared Sub Insert(b_branchlist As b_BranchList, transaction As DbTransaction,connectionStringName as string,ByRef BranchListId as integer)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim paramValue As Object
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into b_BranchList(")
         sqlCommand.Append("[BankListId], [BranchCode], [BranchName], [Phone], [FateDelay], [Address], [HighValue], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
         sqlCommand.AppendFormat("{0}", db.BuildParameterName("BankListId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BranchCode"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BranchName"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Phone"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FateDelay"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("HighValue"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
         sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If b_branchlist.BankListId.HasValue Then
            paramValue = b_branchlist.BankListId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, paramValue)

        If b_branchlist.BranchCode IsNot Nothing Then
            paramValue = b_branchlist.BranchCode
        Else
            paramValue = DBNull.Value
        End If
         db.AddInParameter(dbCommand,db.BuildParameterName("BranchCode"), DbType.string,paramValue)

        If b_branchlist.BranchName IsNot Nothing Then
            paramValue = b_branchlist.BranchName
        Else
            paramValue = DBNull.Value
        End If
         db.AddInParameter(dbCommand,db.BuildParameterName("BranchName"), DbType.string,paramValue)

        If b_branchlist.Phone IsNot Nothing Then
            paramValue = b_branchlist.Phone
        Else
            paramValue = DBNull.Value
        End If
         db.AddInParameter(dbCommand,db.BuildParameterName("Phone"), DbType.string,paramValue)

        If b_branchlist.FateDelay.HasValue Then
            paramValue = b_branchlist.FateDelay
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FateDelay"), DbType.Int32, paramValue)

        If b_branchlist.Address IsNot Nothing Then
            paramValue = b_branchlist.Address
        Else
            paramValue = DBNull.Value
        End If
         db.AddInParameter(dbCommand,db.BuildParameterName("Address"), DbType.string,paramValue)

        If b_branchlist.HighValue.HasValue Then
            paramValue = b_branchlist.HighValue
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("HighValue"), DbType.Boolean, paramValue)

        If b_branchlist.CreatedBy.HasValue Then
            paramValue = b_branchlist.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
         db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If b_branchlist.CreatedOn.HasValue AndAlso b_branchlist.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = b_branchlist.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
         db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If b_branchlist.LastModifiedBy.HasValue Then
            paramValue = b_branchlist.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
         db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If b_branchlist.LastModifiedOn.HasValue AndAlso b_branchlist.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = b_branchlist.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
         db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try
            If transaction Is Nothing Then
                 BranchListId = CType(db.ExecuteScalar(dbCommand),integer)
            Else
                 BranchListId = CType(db.ExecuteScalar(dbCommand,transaction),integer)

            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()

                End If

            End If

        End Try

    End Sub


#End Region

#Region "Update Method"

'''<summary>
'''This method updates a record in the b_BranchList table.
'''</summary>
'''<param name="b_branchlist">Represent record to update</param>
Public Shared Function Update( b_branchlist As b_BranchList)As Integer
    Return Update(b_branchlist,Nothing, Nothing, String.Empty)
End Function

'''<summary>
'''This method updates a record in the b_BranchList table.
'''A transaction is used to complete the operation.
'''</summary>
'''<param name="b_branchlist">Represent record to update</param>
'''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
Public Shared Function Update( b_branchlist As b_BranchList , transaction As DbTransaction) As Integer
    Return Update(b_branchlist,Nothing, transaction, String.Empty)
End Function

'''<summary>
'''This method updates a record in the b_BranchList table.
'''A transaction is used to complete the operation.
'''</summary>
'''<param name="b_branchlist">Represent record to update</param>
'''<param name="transaction">An object of a class that implements IDbTransaction interface</param> 
'''<param name="connectionStringName">Name of the connection string to use</param>
Public Shared Function Update( b_branchlist As b_BranchList, transaction As DbTransaction, connectionStringName As String) As Integer
        Return Update(b_branchlist,Nothing, transaction, connectionStringName)
End Function

'''<summary>
'''This method updates a record in the b_BranchList table.
'''</summary>
'''<param name="b_branchlist">Represent record to update</param>
'''<param name="criteria">Represent Filter Criteria</param>
	Public Shared Function Update( b_branchlist As b_BranchList,criteria As string) As Integer
        Return Update(b_branchlist,criteria, Nothing, String.Empty)
    End Function
'''<summary>
'''This method updates a record in the b_BranchList table.
'''</summary>
'''<param name="b_branchlist">Represent record to update</param>
'''<param name="criteria">Represent Filter Criteria</param>
'''<param name="connectionStringName">Name of the connection string to use</param>
Public Shared Function Update( b_branchlist As b_BranchList,criteria As string, connectionStringName As String) As Integer
        Return Update(b_branchlist,criteria, Nothing, connectionStringName)
    End Function

'''<summary>
'''This method updates a record in the b_BranchList table.
'''A transaction is used to complete the operation.
'''</summary>
'''<param name="b_branchlist">Represent record to update</param>
'''<param name="criteria">Represent Filter Criteria</param>
'''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
    Public Shared Function Update( b_branchlist As b_BranchList,criteria As string, transaction As DbTransaction) As Integer
        Return Update(b_branchlist,criteria, transaction, String.Empty)
    End Function
'''<summary>
'''This method updates a record in the b_BranchList table.
'''A transaction is used to complete the operation.
'''</summary>
'''<param name="b_branchlist">Represent record to update</param>
'''<param name="criteria">Represent Filter Criteria</param>
'''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
'''<param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Function Update(b_branchlist As b_BranchList,criteria As string, transaction As DbTransaction,connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        If b_branchlist.BankListId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("BankListId = {0}", db.BuildParameterName("BankListId"))

        End If

        If b_branchlist.BranchCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("BranchCode = {0}", db.BuildParameterName("BranchCode"))

        End If

        If b_branchlist.BranchName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("BranchName = {0}", db.BuildParameterName("BranchName"))

        End If

        If b_branchlist.Phone IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("Phone = {0}", db.BuildParameterName("Phone"))

        End If

        If b_branchlist.FateDelay.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("FateDelay = {0}", db.BuildParameterName("FateDelay"))

        End If

        If b_branchlist.Address IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("Address = {0}", db.BuildParameterName("Address"))

        End If

        If b_branchlist.HighValue.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("HighValue = {0}", db.BuildParameterName("HighValue"))

        End If

        If b_branchlist.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        If b_branchlist.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If b_branchlist.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If b_branchlist.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")

            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If


        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  BranchListId = {0}", db.BuildParameterName("BranchListId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)

        End If

        sqlCommand.Insert(0,"update b_BranchList set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If b_branchlist.BankListId.HasValue Then
            If b_branchlist.BankListId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, b_branchlist.BankListId)

            End If

        End If

        If b_branchlist.BranchCode IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BranchCode"), DbType.string, b_branchlist.BranchCode)
        End If

        If b_branchlist.BranchName IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BranchName"), DbType.string, b_branchlist.BranchName)
        End If

        If b_branchlist.Phone IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Phone"), DbType.string, b_branchlist.Phone)
        End If

        If b_branchlist.FateDelay.HasValue Then
            If b_branchlist.FateDelay.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FateDelay"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FateDelay"), DbType.Int32, b_branchlist.FateDelay)

            End If

        End If

        If b_branchlist.Address IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Address"), DbType.string, b_branchlist.Address)
        End If

        If b_branchlist.HighValue.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("HighValue"), DbType.Boolean, b_branchlist.HighValue)
        End If

        If b_branchlist.CreatedBy.HasValue Then
            If b_branchlist.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_branchlist.CreatedBy)

            End If

        End If

        If b_branchlist.CreatedOn.HasValue Then
            If b_branchlist.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_branchlist.CreatedOn)

            End If

        End If

        If b_branchlist.LastModifiedBy.HasValue Then
            If b_branchlist.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_branchlist.LastModifiedBy)

            End If

        End If

        If b_branchlist.LastModifiedOn.HasValue Then
            If b_branchlist.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_branchlist.LastModifiedOn)

            End If

        End If


        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, b_branchlist.BranchListId)
        End If

        Try
            Dim returnValue As Integer
            If transaction Is Nothing Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)

            End If

            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()

                End If

            End If

        End Try

    End Function

#End Region

#Region "Delete Methods"

'''<summary>
'''This method deletes a record from the b_BranchList table.
'''</summary>
'''<param name="b_branchlist">Represent record to delete</param>
Public Shared Function Delete( b_branchlist As b_BranchList) As Integer
    Return Delete(b_branchlist,Nothing, Nothing, String.Empty)
End Function

'''<summary>
'''This method deletes a record from the b_BranchList table.
'''A transaction is used to complete the operation.
'''</summary>
'''<param name="b_branchlist">Represent record to delete</param>
'''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
Public Shared Function Delete(b_branchlist As b_BranchList, transaction As DbTransaction) As Integer
        Return Delete(b_branchlist,Nothing, transaction, String.Empty)
End Function

'''<summary>
'''This method deletes a record from the b_BranchList table.
'''A transaction is used to complete the operation.
'''</summary>
'''<param name="b_branchlist">Represent record to delete</param>
'''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
'''<param name="connectionStringName">Name of the connection string to use</param> 
Public Shared Function Delete(b_branchlist As b_BranchList, transaction As DbTransaction,connectionStringName As String) As Integer
        Return Delete(b_branchlist,Nothing, transaction, connectionStringName)
End Function

    '''<summary>
    '''This method deletes records from the b_BranchList table according to specified criteria.
    '''</summary>
    '''<param name="criteria">Represent Filter Criteria</param> 
Public Shared Function Delete(criteria As String) As Integer
    Return Delete(Nothing, criteria, Nothing, String.Empty)
End Function
'''<summary>
'''This method deletes records from the b_BranchList table according to specified criteria.
'''</summary>
'''<param name="criteria">Represent Filter Criteria</param>
'''<param name="connectionStringName">Name of the connection string to use</param>
Public Shared Function Delete(criteria As String,connectionStringName As String) As Integer
    Return Delete(Nothing, criteria, Nothing, connectionStringName)
End Function

'''<summary>
'''This method deletes a record from the b_BranchList table according to specified criteria.
'''A transaction is used to complete the operation.
'''</summary>
'''<param name="criteria">Represent Filter Criteria</param>
'''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
    Return Delete(Nothing, criteria, transaction, String.Empty)
End Function
'''<summary>
'''This method deletes a record from the b_BranchList table according to specified criteria.
'''A transaction is used to complete the operation.
'''</summary>
'''<param name="b_branchlist">Represent record to delete</param>
'''<param name="criteria">Represent Filter Criteria</param>
'''<param name="transaction">An object of a class that implements IDbTransaction interface</param>
'''<param name="connectionStringName">Name of the connection string to use</param>
Public Shared Function Delete(b_branchlist As b_BranchList, criteria As String, transaction As DbTransaction,connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from b_BranchList")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where BranchListId =  {0}", db.BuildParameterName("BranchListId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)

        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, b_branchlist.BranchListId)
        End If

        Try
            Dim returnValue As Integer
            If transaction Is Nothing Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)

            End If

            Return returnValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()

                End If

            End If

        End Try

    End Function

#End Region

#Region "Retrieve Method"

'''<summary>
'''This method retrieves records from the b_BranchList table according to specified criteria.
'''</summary>
'''<param name="criteria">Represent Filter Criteria</param>
'''<param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Function Retrieve(criteria As String,connectionStringName As String) As List(Of b_BranchList)
    Dim sqlCommand As String = "select * from b_BranchList"

    If Not String.IsNullOrEmpty(criteria) Then
        sqlCommand = sqlCommand + " where " + criteria

    End If

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim dataReader As DbDataReader = nothing
    try
        dataReader = db.ExecuteReader(System.Data.CommandType.Text,sqlCommand)
        return BuildList(dataReader)
    Catch ex As Exception
        Throw ex
    Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

'''<summary>
'''This method retrieves all records from the b_BranchList table.
'''</summary>
Public Shared Function Retrieve() As List(Of b_BranchList)
    return Retrieve(String.Empty,String.Empty)
End Function

'''<summary>
'''This method retrieves records from the b_BranchList table according to specified criteria.
'''</summary>
'''<param name="criteria">Represent Filter Criteria</param>
Public Shared Function Retrieve(criteria As String) As List(Of b_BranchList)
    return Retrieve(criteria,String.Empty)
End Function

''' <summary>
''' This method retrieves a record from the b_BranchList table according to specified key.
''' </summary>
'''<param name="branchlistid">Represent primary key used to select records.</param>
'''<param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Function RetrieveByKey(  branchlistid As Integer,connectionStringName As String) As b_BranchList
        Dim records As List(Of b_BranchList) = Retrieve(String.Format("BranchListId = {0}", branchlistid), connectionStringName)
        If records.Count = 0 Then
            Return Nothing
        Else
            Return records(0)
        End If
    End Function
    ''' <summary>
''' This method retrieves a record from the b_BranchList table according to specified key.
''' </summary>
'''<param name="branchlistid">Represent primary key used to select records.</param>
    Public Shared Function RetrieveByKey( branchlistid As Integer ) As b_BranchList
    Return RetrieveByKey( branchlistid, string.Empty )
End Function
#End Region

#Region "BuildList method"

    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of b_BranchList)
    Dim b_branchlistList As List(Of b_BranchList) = new List(Of b_BranchList)
    Dim b_branchlist As b_BranchList
    While dataReader.Read()
        b_branchlist = New b_BranchList()

        If Not IsDBNull(dataReader("BranchListId")) Then
            b_branchlist.BranchListId = ctype(dataReader("BranchListId"),Integer)
        End If

        If Not IsDBNull(dataReader("BankListId")) Then
            b_branchlist.BankListId = ctype(dataReader("BankListId"),Integer)
        End If

        If Not IsDBNull(dataReader("BranchCode")) Then
            b_branchlist.BranchCode = ctype(dataReader("BranchCode"),String)
        End If

        If Not IsDBNull(dataReader("BranchName")) Then
            b_branchlist.BranchName = ctype(dataReader("BranchName"),String)
        End If

        If Not IsDBNull(dataReader("Phone")) Then
            b_branchlist.Phone = ctype(dataReader("Phone"),String)
        End If

        If Not IsDBNull(dataReader("FateDelay")) Then
            b_branchlist.FateDelay = ctype(dataReader("FateDelay"),Integer)
        End If

        If Not IsDBNull(dataReader("Address")) Then
            b_branchlist.Address = ctype(dataReader("Address"),String)
        End If

        If Not IsDBNull(dataReader("HighValue")) Then
            b_branchlist.HighValue = ctype(dataReader("HighValue"),Boolean)
        End If

        If Not IsDBNull(dataReader("CreatedBy")) Then
            b_branchlist.CreatedBy = ctype(dataReader("CreatedBy"),Integer)
        End If

        If Not IsDBNull(dataReader("CreatedOn")) Then
            b_branchlist.CreatedOn = ctype(dataReader("CreatedOn"),DateTime)
        End If

        If Not IsDBNull(dataReader("LastModifiedBy")) Then
            b_branchlist.LastModifiedBy = ctype(dataReader("LastModifiedBy"),Integer)
        End If

        If Not IsDBNull(dataReader("LastModifiedOn")) Then
            b_branchlist.LastModifiedOn = ctype(dataReader("LastModifiedOn"),DateTime)
        End If


        b_branchlistList.Add(b_branchlist)
    End While

    return b_branchlistList

    End Function

#End Region

#Region "ToList OF Objects"

'''<summary>
'''This method maps the data table to the list of objects.
'''</summary>
'''<param name="dt">Represent data table to be maped.</param>
Public Shared Function ToListOfObjects(dt as Datatable) As List(Of b_BranchList)
    Dim data As List(Of b_BranchList)
    Dim row As DataRow
    if dt.Rows.Count = 0 Then
        return Nothing
    Else
        data = New List(Of b_BranchList)()
        dim b_branchlist as new b_BranchList()
        Dim info() As PropertyInfo = b_branchlist.[GetType]().GetProperties()
        For i As Integer = 0 To dt.Rows.Count - 1
            row = dt.Rows.Item(i)
            b_branchlist = new b_BranchList()
            For Each pi As PropertyInfo In info
                If row(pi.Name) Is DBNull.Value Then
                    pi.SetValue(b_branchlist,Nothing,Nothing)
                Else
                    pi.SetValue(b_branchlist, row(pi.Name), Nothing)
                End If

            Next
        data.Add(b_branchlist)
        Next
        b_branchlist = nothing
        info = nothing
        return data
    End If

End Function
'''<summary>
'''This method maps the records in the list of b_BranchList objects to the DataTable.
'''</summary>
'''<param name="b_branchlistList">Represent list of b_BranchList Objects to be maped.</param>
Public Shared Function ToDataTable(b_branchlistList As List(Of b_BranchList)) As DataTable
    Dim dtResult As DataTable
    Dim dr As DataRow
    Dim info() As PropertyInfo
    if b_branchlistList.Count = 0 Then
        return nothing
    Else
        info = b_branchlistList(0).[GetType]().GetProperties()
        dtResult = New DataTable()
        For i As Integer = 0 To info.Length - 1
            Dim pi As PropertyInfo = info(i)
            If pi.PropertyType.IsGenericType Then
                dtResult.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dtResult.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If

        Next i
        For Each entity As b_BranchList In b_branchlistList
            dr = dtResult.NewRow()
            For Each pi As PropertyInfo In info
                If pi.GetValue(entity, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(entity, Nothing)
                End If

            Next
            dtResult.Rows.Add(dr)
        Next
        dr = nothing
        info = nothing
        return dtResult
    End If

End Function

#End Region


End Class
End Namespace
