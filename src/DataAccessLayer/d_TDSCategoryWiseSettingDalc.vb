#Region "Namespace Reference"
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
#End Region

Namespace DataAccessLayer
Public Class d_TDSCategoryWiseSettingDalc
#Region "Insert Method "

    ''' <summary>
    ''' This method inserts a record into the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be inserted.</param>
    Public Shared Sub Insert(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting)
        Insert(d_tdscategorywisesetting, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be inserted.</param>
    Public Shared Sub Insert(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal connectionStringName As String)
        Insert(d_tdscategorywisesetting, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be inserted.</param>
    Public Shared Sub Insert(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByRef TDSCategoryWiseSettingId As Integer)
        Insert(d_tdscategorywisesetting, Nothing, String.Empty, TDSCategoryWiseSettingId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be inserted.</param>
    Public Shared Sub Insert(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal connectionStringName As String, ByRef TDSCategoryWiseSettingId As Integer)
        Insert(d_tdscategorywisesetting, Nothing, connectionStringName, TDSCategoryWiseSettingId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be inserted.</param>
    Public Shared Sub Insert(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal transaction As DbTransaction, ByRef TDSCategoryWiseSettingId As Integer)
        Insert(d_tdscategorywisesetting, transaction, String.Empty, TDSCategoryWiseSettingId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be inserted.</param>
    Public Shared Sub Insert(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(d_tdscategorywisesetting, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be inserted.</param>
    Public Shared Sub Insert(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal transaction As DbTransaction)
        Insert(d_tdscategorywisesetting, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be inserted.</param>
    Public Shared Sub Insert(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TDSCategoryWiseSettingId As Integer)


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlQuery As StringBuilder = New StringBuilder
        Dim valueAsObject As Object

        sqlQuery.Append("insert into d_TDSCategoryWiseSetting(")

        sqlQuery.Append("[CategoryCode], [CeilingAmount], [TDSRate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlQuery.Append(") values( ")
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("CategoryCode"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CeilingAmount"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("TDSRate"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

        sqlQuery.Append(")")
        sqlQuery.Append(" select scope_identity()")


        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

        'Adding Parameters for Insert Mode
        If d_tdscategorywisesetting.CategoryCode.HasValue Then
            valueAsObject = d_tdscategorywisesetting.CategoryCode
        Else
            valueAsObject = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CategoryCode"), DbType.Int32, valueAsObject)

        If d_tdscategorywisesetting.CeilingAmount.HasValue Then
            valueAsObject = d_tdscategorywisesetting.CeilingAmount
        Else
            valueAsObject = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CeilingAmount"), DbType.Decimal, valueAsObject)

        If d_tdscategorywisesetting.TDSRate.HasValue Then
            valueAsObject = d_tdscategorywisesetting.TDSRate
        Else
            valueAsObject = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("TDSRate"), DbType.Decimal, valueAsObject)

        If d_tdscategorywisesetting.CreatedBy.HasValue Then
            valueAsObject = d_tdscategorywisesetting.CreatedBy
        Else
            valueAsObject = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, valueAsObject)

        If d_tdscategorywisesetting.CreatedOn.HasValue AndAlso d_tdscategorywisesetting.CreatedOn.Value <> DateTime.MinValue Then
            valueAsObject = d_tdscategorywisesetting.CreatedOn
        Else
            valueAsObject = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, valueAsObject)

        If d_tdscategorywisesetting.LastModifiedBy.HasValue Then
            valueAsObject = d_tdscategorywisesetting.LastModifiedBy
        Else
            valueAsObject = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, valueAsObject)

        If d_tdscategorywisesetting.LastModifiedOn.HasValue AndAlso d_tdscategorywisesetting.LastModifiedOn.Value <> DateTime.MinValue Then
            valueAsObject = d_tdscategorywisesetting.LastModifiedOn
        Else
            valueAsObject = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, valueAsObject)

        'execute query
        Try
            If transaction Is Nothing Then
                TDSCategoryWiseSettingId = db.ExecuteScalar(dbCommand)
            Else
                TDSCategoryWiseSettingId = db.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
            'Bubble the exception up the stack
        Finally
            If (transaction Is Nothing) Then
                If (Not dbCommand.Connection Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' This method updates a record in the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be updated.</param>
    Public Shared Function Update(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting) As Integer
        Return Update(d_tdscategorywisesetting, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be updated.</param>
    Public Shared Function Update(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal transaction As DbTransaction) As Integer
        Return Update(d_tdscategorywisesetting, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be updated.</param>
    Public Shared Function Update(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(d_tdscategorywisesetting, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be updated.</param>
    Public Shared Function Update(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal criteria As String) As Integer
        Return Update(d_tdscategorywisesetting, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be updated.</param>
    Public Shared Function Update(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(d_tdscategorywisesetting, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be updated.</param>
    Public Shared Function Update(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(d_tdscategorywisesetting, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">A Model object having information to be updated.</param>
    Public Shared Function Update(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlClauseForUpdate As StringBuilder = New StringBuilder

        If d_tdscategorywisesetting.CategoryCode.HasValue Then
            If (Not String.IsNullOrEmpty(sqlClauseForUpdate.ToString())) Then
                sqlClauseForUpdate.Append(", ")
            End If
            sqlClauseForUpdate.AppendFormat("CategoryCode = {0}", db.BuildParameterName("CategoryCode"))
        End If

        If d_tdscategorywisesetting.CeilingAmount.HasValue Then
            If (Not String.IsNullOrEmpty(sqlClauseForUpdate.ToString())) Then
                sqlClauseForUpdate.Append(", ")
            End If
            sqlClauseForUpdate.AppendFormat("CeilingAmount = {0}", db.BuildParameterName("CeilingAmount"))
        End If

        If d_tdscategorywisesetting.TDSRate.HasValue Then
            If (Not String.IsNullOrEmpty(sqlClauseForUpdate.ToString())) Then
                sqlClauseForUpdate.Append(", ")
            End If
            sqlClauseForUpdate.AppendFormat("TDSRate = {0}", db.BuildParameterName("TDSRate"))
        End If

        If d_tdscategorywisesetting.CreatedBy.HasValue Then
            If (Not String.IsNullOrEmpty(sqlClauseForUpdate.ToString())) Then
                sqlClauseForUpdate.Append(", ")
            End If
            sqlClauseForUpdate.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If d_tdscategorywisesetting.CreatedOn.HasValue Then
            If (Not String.IsNullOrEmpty(sqlClauseForUpdate.ToString())) Then
                sqlClauseForUpdate.Append(", ")
            End If
            sqlClauseForUpdate.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If d_tdscategorywisesetting.LastModifiedBy.HasValue Then
            If (Not String.IsNullOrEmpty(sqlClauseForUpdate.ToString())) Then
                sqlClauseForUpdate.Append(", ")
            End If
            sqlClauseForUpdate.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If d_tdscategorywisesetting.LastModifiedOn.HasValue Then
            If (Not String.IsNullOrEmpty(sqlClauseForUpdate.ToString())) Then
                sqlClauseForUpdate.Append(", ")
            End If
            sqlClauseForUpdate.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sqlClauseForUpdate.Length = 0 Then
            Return 0
        End If

        'begin building the query
        If (String.IsNullOrEmpty(criteria)) Then
            sqlClauseForUpdate.AppendFormat("  where  TDSCategoryWiseSettingId = {0}", db.BuildParameterName("TDSCategoryWiseSettingId"))
        Else
            sqlClauseForUpdate.AppendFormat(" where {0}", criteria)
        End If

        sqlClauseForUpdate.Insert(0, "update d_TDSCategoryWiseSetting set ")

        dbCommand = db.GetSqlStringCommand(sqlClauseForUpdate.ToString())

        'begin adding parameters
        If d_tdscategorywisesetting.CategoryCode.HasValue Then
            If d_tdscategorywisesetting.CategoryCode = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CategoryCode"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CategoryCode"), DbType.Int32, d_tdscategorywisesetting.CategoryCode)
            End If
        End If

        If d_tdscategorywisesetting.CeilingAmount.HasValue Then
            If d_tdscategorywisesetting.CeilingAmount = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CeilingAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CeilingAmount"), DbType.Decimal, d_tdscategorywisesetting.CeilingAmount)
            End If
        End If

        If d_tdscategorywisesetting.TDSRate.HasValue Then
            If d_tdscategorywisesetting.TDSRate = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TDSRate"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TDSRate"), DbType.Decimal, d_tdscategorywisesetting.TDSRate)
            End If
        End If

        If d_tdscategorywisesetting.CreatedBy.HasValue Then
            If d_tdscategorywisesetting.CreatedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, d_tdscategorywisesetting.CreatedBy)
            End If
        End If

        If d_tdscategorywisesetting.CreatedOn.HasValue Then
            If d_tdscategorywisesetting.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, d_tdscategorywisesetting.CreatedOn)
            End If
        End If

        If d_tdscategorywisesetting.LastModifiedBy.HasValue Then
            If d_tdscategorywisesetting.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, d_tdscategorywisesetting.LastModifiedBy)
            End If
        End If

        If d_tdscategorywisesetting.LastModifiedOn.HasValue Then
            If d_tdscategorywisesetting.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, d_tdscategorywisesetting.LastModifiedOn)
            End If
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TDSCategoryWiseSettingId"), DbType.Int32, d_tdscategorywisesetting.TDSCategoryWiseSettingId)
        End If

        Try
            'execute query
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
            'Bubble the exception up the stack

        Finally
            If (transaction Is Nothing) Then
                If (Not dbCommand.Connection Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' This method deletes a record from the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">The Model object having information to be deleted.</param>
    Public Shared Function Delete(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting) As Integer
        Return Delete(d_tdscategorywisesetting, Nothing, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' This method deletes a record from the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">The Model object having information to be deleted.</param>
    Public Shared Function Delete(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal transaction As DbTransaction) As Integer
        Return Delete(d_tdscategorywisesetting, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes a record from the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">The Model object having information to be deleted.</param>
    Public Shared Function Delete(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(d_tdscategorywisesetting, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes records from the d_TDSCategoryWiseSetting table according to a specified criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for deleting records.</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes records from the d_TDSCategoryWiseSetting table according to a specified criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for deleting records.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes records from the d_TDSCategoryWiseSetting table according to a specified criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for deleting records.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes records from the d_TDSCategoryWiseSetting table according to a specified criteria.
    ''' </summary>
    ''' <param name="d_tdscategorywisesetting">Model object having information to be deleted.</param>
    ''' <param name="criteria">Criteria for deleting records.</param>
    ''' <remarks>If criteria is empty, the record with the Model object's key is deleted.
    ''' Otherwise, the records matching the criteria are deleted.</remarks>
    Public Shared Function Delete(ByVal d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlDeleteClause As StringBuilder = New StringBuilder()
        'begin building the query
        sqlDeleteClause.AppendFormat("delete from d_TDSCategoryWiseSetting")
        If (String.IsNullOrEmpty(criteria)) Then
            sqlDeleteClause.AppendFormat(" where TDSCategoryWiseSettingId =  {0}", db.BuildParameterName("TDSCategoryWiseSettingId"))
        Else
            sqlDeleteClause.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlDeleteClause.ToString())
        'begin adding parameters
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TDSCategoryWiseSettingId"), DbType.Int32, d_tdscategorywisesetting.TDSCategoryWiseSettingId)
        End If

        'execute query
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
            'Bubble the exception up the stack
        Finally
            If (transaction Is Nothing) Then
                If (Not dbCommand.Connection Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Retrieve Method"
    ''' <summary>
    ''' This method retrieves records from the d_TDSCategoryWiseSetting table according to a specified criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for retrieving records.</param>
    ''' <returns>A list of Model objects.</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting)
        Dim sqlQuery As String = "select * from d_TDSCategoryWiseSetting"
        If Not (String.IsNullOrEmpty(criteria)) Then
            sqlQuery += " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbDataReader As DbDataReader = Nothing
        Try
            dbDataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
            Return BuildList(dbDataReader)
        Catch ex As Exception
            Throw ex
            'Bubble the exception up the stack
        Finally
            If (Not dbDataReader Is Nothing) Then
                If (Not dbDataReader.IsClosed) Then
                    dbDataReader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method retrieves all records from the d_TDSCategoryWiseSetting table.
    ''' </summary>
    ''' <returns>A list of Model objects.</returns>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' This method retrieves records from the d_TDSCategoryWiseSetting table according to a specified criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for retrieving records.</param>
    ''' <returns>A list of Model objects.</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting)
        Return Retrieve(criteria, String.Empty)
    End Function

#End Region

#Region "Retrieve Business Logic "

    ''' <summary>
    ''' This method retrieves a record from the d_TDSCategoryWiseSetting table using it's key fields.
    ''' </summary>
    ''' <returns>A Model object, or Nothing if no record is found.</returns>
    Public Shared Function RetrieveByKey(ByVal tdscategorywisesettingid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.d_TDSCategoryWiseSetting
        Dim criteria As String = String.Format("TDSCategoryWiseSettingId = {0}", tdscategorywisesettingid)
        Dim lst As List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting) = Retrieve(criteria, connectionStringName)
        If (lst.Count = 0) Then
            Return Nothing
        End If
        Return lst(0)
    End Function

    ''' <summary>
    ''' This method retrieves a record from the d_TDSCategoryWiseSetting table using it's key fields.
    ''' </summary>
    ''' <returns>A Model object, or Nothing if no record is found.</returns>
    Public Shared Function RetrieveByKey(ByVal tdscategorywisesettingid As Integer) As Pelravia.Bank.Model.d_TDSCategoryWiseSetting
        Return RetrieveByKey(tdscategorywisesettingid, String.Empty)
    End Function

#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' This is a helper method used to build a list of d_TDSCategoryWiseSetting Model objects.
    ''' </summary>
    ''' <param name="dataReader">An open DbDataReader object used to read the data source.</param>
    ''' <returns>A list of d_TDSCategoryWiseSetting Model objects.</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting)
        Dim d_tdscategorywisesettingList As List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting) = New List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting)
        Dim d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting
        While dataReader.Read()
            d_tdscategorywisesetting = New Pelravia.Bank.Model.d_TDSCategoryWiseSetting()

            If Not (IsDBNull(dataReader("TDSCategoryWiseSettingId"))) Then
                d_tdscategorywisesetting.TDSCategoryWiseSettingId = dataReader("TDSCategoryWiseSettingId")
            End If

            If Not (IsDBNull(dataReader("CategoryCode"))) Then
                d_tdscategorywisesetting.CategoryCode = dataReader("CategoryCode")
            End If

            If Not (IsDBNull(dataReader("CeilingAmount"))) Then
                d_tdscategorywisesetting.CeilingAmount = dataReader("CeilingAmount")
            End If

            If Not (IsDBNull(dataReader("TDSRate"))) Then
                d_tdscategorywisesetting.TDSRate = dataReader("TDSRate")
            End If

            If Not (IsDBNull(dataReader("CreatedBy"))) Then
                d_tdscategorywisesetting.CreatedBy = dataReader("CreatedBy")
            End If

            If Not (IsDBNull(dataReader("CreatedOn"))) Then
                d_tdscategorywisesetting.CreatedOn = dataReader("CreatedOn")
            End If

            If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
                d_tdscategorywisesetting.LastModifiedBy = dataReader("LastModifiedBy")
            End If

            If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
                d_tdscategorywisesetting.LastModifiedOn = dataReader("LastModifiedOn")
            End If

            d_tdscategorywisesettingList.Add(d_tdscategorywisesetting)
        End While

        Return d_tdscategorywisesettingList
    End Function

    ''' <summary>
    ''' This method maps the data stored in a datatable to a list of d_TDSCategoryWiseSetting Model objects.
    ''' </summary>
    ''' <param name="dt">DataTable representing the data source.</param>
    ''' <returns>A list of d_TDSCategoryWiseSetting Model objects.</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim d_tdscategorywisesettingList As List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting) = New List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting)
        Dim d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting = New Pelravia.Bank.Model.d_TDSCategoryWiseSetting()
        Dim dr As DataRow
        Dim pi As PropertyInfo()
        pi = d_tdscategorywisesetting.GetType().GetProperties()
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            d_tdscategorywisesetting = New Pelravia.Bank.Model.d_TDSCategoryWiseSetting()

            For Each p As PropertyInfo In pi
                If dr(p.Name) Is DBNull.Value Then
                    p.SetValue(d_tdscategorywisesetting, Nothing, Nothing)
                Else
                    p.SetValue(d_tdscategorywisesetting, dr(p.Name), Nothing)
                End If
            Next
            d_tdscategorywisesettingList.Add(d_tdscategorywisesetting)
        Next
        d_tdscategorywisesetting = Nothing
        pi = Nothing
        Return d_tdscategorywisesettingList
    End Function

    ''' <summary>
    ''' This method maps the data stored in a list of d_TDSCategoryWiseSetting Model objects to a DataTable.
    ''' </summary>
    ''' <param name="d_tdscategorywisesettingList">A list of d_TDSCategoryWiseSetting Model objects.</param>
    ''' <returns>A DataTable populated with data.</returns>
    Public Shared Function ToDataTable(ByVal d_tdscategorywisesettingList As List(Of Pelravia.Bank.Model.d_TDSCategoryWiseSetting)) As DataTable
        If (d_tdscategorywisesettingList.Count = 0) Then
            Return Nothing
        End If
        Dim pi As PropertyInfo() = d_tdscategorywisesettingList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable()
        Dim i As Integer = 0

        While i < pi.Length
            Dim prop As PropertyInfo = pi(i)

            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If

            i = i + 1
        End While
        Dim d_tdscategorywisesetting As Pelravia.Bank.Model.d_TDSCategoryWiseSetting
        Dim dr As DataRow
        Dim j As Integer = 0
        While j < d_tdscategorywisesettingList.Count
            d_tdscategorywisesetting = d_tdscategorywisesettingList(j)
            dr = dt.NewRow()
            For Each p As PropertyInfo In pi
                If p.GetValue(d_tdscategorywisesetting, Nothing) Is Nothing Then
                    dr(p.Name) = DBNull.Value
                Else
                    dr(p.Name) = p.GetValue(d_tdscategorywisesetting, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            j = j + 1
        End While
        dr = Nothing
        pi = Nothing
        Return dt
    End Function

#End Region
End Class
End Namespace
