#Region "Namespaces"

Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System
Imports System.Data.SqlTypes

#End Region

Namespace DataAccessLayer
Public Class c_LoanSuitDalc

#Region "Insert Method"


    ''' <summary>
    ''' Inserts a record into the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to insert.</param>
    Public Shared Sub Insert(ByVal c_loansuit As c_LoanSuit)

        Dim LoanSuitId As Integer = 0

        Insert(c_loansuit, Nothing, String.Empty, LoanSuitId)
    End Sub
    ''' <summary>
    ''' Inserts a record into the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to insert.</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>
    Public Shared Sub Insert(ByVal c_loansuit As c_LoanSuit, ByVal connectionStringName As String)

        Dim LoanSuitId As Integer = 0

        Insert(c_loansuit, Nothing, connectionStringName, LoanSuitId)
    End Sub
    ''' <summary>
    ''' Inserts a record into the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to insert.</param>
    ''' <param name="LoanSuitId">Returns the identity column.</param>
    Public Shared Sub Insert(ByVal c_loansuit As c_LoanSuit, ByRef LoanSuitId As Integer)

        Insert(c_loansuit, Nothing, String.Empty, LoanSuitId)
    End Sub
    ''' <summary>
    ''' Inserts a record into the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to insert.</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>
    ''' <param name="LoanSuitId">Returns the identity column.</param>
    Public Shared Sub Insert(ByVal c_loansuit As c_LoanSuit, ByVal connectionStringName As String, ByRef LoanSuitId As Integer)

        Insert(c_loansuit, Nothing, connectionStringName, LoanSuitId)
    End Sub
    ''' <summary>
    ''' Inserts a record into the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to insert.</param>
    ''' <param name="transaction">The transaction to use.</param>
    ''' <param name="LoanSuitId">Returns the identity column.</param>
    Public Shared Sub Insert(ByVal c_loansuit As c_LoanSuit, ByVal transaction As DbTransaction, ByRef LoanSuitId As Integer)


        Insert(c_loansuit, transaction, String.Empty, LoanSuitId)
    End Sub
    ''' <summary>
    ''' Inserts a record into the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to insert.</param>
    ''' <param name="transaction">Transaction to use.</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>
    Public Shared Sub Insert(ByVal c_loansuit As c_LoanSuit, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim LoanSuitId As Integer = 0

        Insert(c_loansuit, transaction, connectionStringName, LoanSuitId)
    End Sub
    ''' <summary>
    ''' Inserts a record into the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to insert.</param>
    ''' <param name="transaction">Transaction to use.</param>
    Public Shared Sub Insert(ByVal c_loansuit As c_LoanSuit, ByVal transaction As DbTransaction)

        Dim LoanSuitId As Integer = 0

        Insert(c_loansuit, transaction, String.Empty, LoanSuitId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to insert.</param>
    ''' <param name="transaction">Transaction to use.</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>
    ''' <param name="LoanSuitId">Returns the identity column.</param>
    Public Shared Sub Insert(ByVal c_loansuit As c_LoanSuit, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanSuitId As Integer)

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into c_LoanSuit(")
        'Condition for All the Fields 

        sqlCommand.Append("[LoanId], [StopInterest], [ArbitrationSuitDate], [InterestStopDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("LoanId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("StopInterest"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ArbitrationSuitDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestStopDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

  
        Dim paramLoanId As Object
        If c_loansuit.LoanId.HasValue Then
            paramLoanId = c_loansuit.LoanId
        Else
            paramLoanId = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LoanId"), DbType.Int32, paramLoanId)


        Dim paramStopInterest As Object
        If c_loansuit.StopInterest.HasValue Then
            paramStopInterest = c_loansuit.StopInterest
        Else
            paramStopInterest = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("StopInterest"), DbType.Boolean, paramStopInterest)


        Dim paramArbitrationSuitDate As Object
        If c_loansuit.ArbitrationSuitDate.HasValue Then
            paramArbitrationSuitDate = c_loansuit.ArbitrationSuitDate
        Else
            paramArbitrationSuitDate = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ArbitrationSuitDate"), DbType.DateTime, paramArbitrationSuitDate)


        Dim paramInterestStopDate As Object
        If c_loansuit.InterestStopDate.HasValue Then
            paramInterestStopDate = c_loansuit.InterestStopDate
        Else
            paramInterestStopDate = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("InterestStopDate"), DbType.DateTime, paramInterestStopDate)


        Dim paramCreatedBy As Object
        If c_loansuit.CreatedBy.HasValue Then
            paramCreatedBy = c_loansuit.CreatedBy
        Else
            paramCreatedBy = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramCreatedBy)


        Dim paramCreatedOn As Object
        If c_loansuit.CreatedOn.HasValue Then
            paramCreatedOn = c_loansuit.CreatedOn
        Else
            paramCreatedOn = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramCreatedOn)


        Dim paramLastModifiedBy As Object
        If c_loansuit.LastModifiedBy.HasValue Then
            paramLastModifiedBy = c_loansuit.LastModifiedBy
        Else
            paramLastModifiedBy = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramLastModifiedBy)


        Dim paramLastModifiedOn As Object
        If c_loansuit.LastModifiedOn.HasValue Then
            paramLastModifiedOn = c_loansuit.LastModifiedOn
        Else
            paramLastModifiedOn = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramLastModifiedOn)


        Try
            If transaction Is Nothing Then
                LoanSuitId = CInt(db.ExecuteScalar(dbCommand))
            Else
                LoanSuitId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch exceptionObj As Exception
            ' Bubble exception to parent layer.
            Throw exceptionObj
        Finally
            ' close the connection when no transaction owns it
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' Updates a record in the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to Update.</param>

    Public Shared Function Update(ByVal c_loansuit As c_LoanSuit) As Integer

        Return Update(c_loansuit, Nothing, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' Updates a record in the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to Update.</param>
    ''' <param name="transaction">The transaction to use.</param>

    Public Shared Function Update(ByVal c_loansuit As c_LoanSuit, ByVal transaction As DbTransaction) As Integer

        Return Update(c_loansuit, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to Update.</param>
    ''' <param name="transaction">Transaction to use.</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>

    Public Shared Function Update(ByVal c_loansuit As c_LoanSuit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(c_loansuit, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates a record in the c_LoanSuit table.
    ''' </summary>
    ''' <param name="criteria">Criteria (on what condition should the record be updated.)</param>
    ''' <param name="c_loansuit">c_LoanSuit to Update.</param>

    Public Shared Function Update(ByVal c_loansuit As c_LoanSuit, ByVal criteria As String) As Integer

        Return Update(c_loansuit, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to Update.</param>
    ''' <param name="criteria">Criteria (on what condition should the record be updated.)</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>

    Public Shared Function Update(ByVal c_loansuit As c_LoanSuit, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(c_loansuit, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates a record in the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to Update.</param>
    ''' <param name="criteria">Criteria (on what condition should the record be updated.)</param>
    ''' <param name="transaction">The transaction to use.</param>
    Public Shared Function Update(ByVal c_loansuit As c_LoanSuit, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(c_loansuit, criteria, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' Updates a record in the c_LoanSuit table.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to Update.</param>
    ''' <param name="criteria">Criteria (on what condition should the record be updated.)</param>
    ''' <param name="transaction">The transaction to use.</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>
    Public Shared Function Update(ByVal c_loansuit As c_LoanSuit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        If c_loansuit.LoanId.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LoanId = {0}", db.BuildParameterName("LoanId"))

        End If

        If c_loansuit.StopInterest.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("StopInterest = {0}", db.BuildParameterName("StopInterest"))

        End If

        If c_loansuit.ArbitrationSuitDate.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("ArbitrationSuitDate = {0}", db.BuildParameterName("ArbitrationSuitDate"))

        End If

        If c_loansuit.InterestStopDate.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("InterestStopDate = {0}", db.BuildParameterName("InterestStopDate"))

        End If

        If c_loansuit.CreatedBy.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        If c_loansuit.CreatedOn.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If c_loansuit.LastModifiedBy.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If c_loansuit.LastModifiedOn.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        'Condition If the update is done on basis of Criteria
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  LoanSuitId = {0}", db.BuildParameterName("LoanSuitId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update c_LoanSuit set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If (c_loansuit.LoanId.HasValue) Then
            If (c_loansuit.LoanId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanId"), DbType.Int32, c_loansuit.LoanId)
            End If
        End If

        If (c_loansuit.StopInterest.HasValue) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("StopInterest"), DbType.Boolean, c_loansuit.StopInterest)
        End If

        If (c_loansuit.ArbitrationSuitDate.HasValue) Then
            If (c_loansuit.ArbitrationSuitDate.Value = Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ArbitrationSuitDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ArbitrationSuitDate"), DbType.DateTime, c_loansuit.ArbitrationSuitDate)
            End If
        End If

        If (c_loansuit.InterestStopDate.HasValue) Then
            If (c_loansuit.InterestStopDate.Value = Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InterestStopDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("InterestStopDate"), DbType.DateTime, c_loansuit.InterestStopDate)
            End If
        End If

        If (c_loansuit.CreatedBy.HasValue) Then
            If (c_loansuit.CreatedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_loansuit.CreatedBy)
            End If
        End If

        If (c_loansuit.CreatedOn.HasValue) Then
            If (c_loansuit.CreatedOn.Value = Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_loansuit.CreatedOn)
            End If
        End If

        If (c_loansuit.LastModifiedBy.HasValue) Then
            If (c_loansuit.LastModifiedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_loansuit.LastModifiedBy)
            End If
        End If

        If (c_loansuit.LastModifiedOn.HasValue) Then
            If (c_loansuit.LastModifiedOn.Value = Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_loansuit.LastModifiedOn)
            End If
        End If


        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanSuitId"), DbType.Int32, c_loansuit.LoanSuitId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch exceptionObj As Exception
            ' Bubble exception to parent layer.
            Throw exceptionObj
        Finally
            ' close the connection when no transaction owns it
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Method"

    ''' <summary>
    ''' Deletes a record from the c_LoanSuit table by its primary key.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to delete.</param>
    Public Shared Function Delete(ByVal c_loansuit As c_LoanSuit) As Integer
        Return Delete(c_loansuit, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the c_LoanSuit table by its primary key.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to delete.</param>
    ''' <param name="transaction">The transaction to use.</param>
    Public Shared Function Delete(ByVal c_loansuit As c_LoanSuit, ByVal transaction As DbTransaction) As Integer
        Return Delete(c_loansuit, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the c_LoanSuit table by its primary key.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to delete.</param>
    ''' <param name="transaction">The transaction to use.</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>
    Public Shared Function Delete(ByVal c_loansuit As c_LoanSuit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(c_loansuit, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes records from the c_LoanSuit table matching the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria (on what condition should the record be deleted.)</param>

    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes records from the c_LoanSuit table matching the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria (on what condition should the record be deleted.)</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes records from the c_LoanSuit table matching the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria (on what condition should the record be deleted.)</param>
    ''' <param name="transaction">The transaction to use.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer


        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes records from the c_LoanSuit table by primary key or by criteria.
    ''' </summary>
    ''' <param name="c_loansuit">c_LoanSuit to delete.</param>
    ''' <param name="criteria">Criteria (on what condition should the record be deleted.)</param>
    ''' <param name="transaction">The transaction to use.</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>
    Public Shared Function Delete(ByVal c_loansuit As c_LoanSuit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        ' create a database object based on what is passed, a connectionstring or the default configured one.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As New StringBuilder

        sqlCommand.AppendFormat("delete from c_LoanSuit")

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where LoanSuitId =  {0}", db.BuildParameterName("LoanSuitId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Check if it is a Delete based on criteria or primary key.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanSuitId"), DbType.Int32, c_loansuit.LoanSuitId)
        End If


        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch exceptionObj As Exception
            ' Bubble exception to the parent layer.
            Throw exceptionObj
        Finally
            ' close the connection when no transaction owns it
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try


    End Function


#End Region

#Region "Select Method"
    ''' <summary>
    ''' Retrieves records from the c_LoanSuit table depending on the criteria which is passed as a parameter.
    ''' </summary>
    ''' <param name="criteria">Criteria (on what condition should the records be retrieved.)</param>
    ''' <param name="connectionStringName">The connectionstring specified in the web.config/app.config which needs to be used. If empty the default connectionstring will be used.</param>

    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_LoanSuit)

        ' build sql statement
        Dim sqlCommand As String = "select * from c_LoanSuit"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        ' create a database object based on what is passed, a connectionstring or the default configured one.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

            ' build and return the list
            Return BuildList(dataReader)
        Catch exceptionObj As Exception
            ' Bubble exception to the parent layer.
            Throw exceptionObj
        Finally
            If dataReader Is Nothing Then
            ElseIf Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Retrieves all records from the c_LoanSuit table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of c_LoanSuit)
        Return Retrieve(String.Empty, String.Empty)
    End Function


    ''' <summary>
    ''' Retrieves records from the c_LoanSuit table depending on the criteria which is passed as a parameter. 
    ''' </summary>
    ''' <param name="criteria">Criteria (on what condition should the records be retrieved.)</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_LoanSuit)
        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' Retrieves a record from the c_LoanSuit table by its primary key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal loansuitid As Integer, ByVal connectionStringName As String) As c_LoanSuit

        Dim list As List(Of c_LoanSuit) = Retrieve(String.Format("LoanSuitId = {0}", loansuitid), connectionStringName)
        If list.Count = 0 Then Return Nothing

        Return list(0)
    End Function


    ''' <summary>
    ''' Retrieves a record from the c_LoanSuit table by its primary key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal loansuitid As Integer) As c_LoanSuit
        Return RetrieveByKey(loansuitid, String.Empty)
    End Function


    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_LoanSuit)
        Dim c_loansuitList As New List(Of c_LoanSuit)
        Dim c_loansuit As c_LoanSuit

        While dataReader.Read()
            c_loansuit = New c_LoanSuit

            If (Not IsDBNull(dataReader("LoanSuitId"))) Then _
                c_loansuit.LoanSuitId = CType(dataReader("LoanSuitId"), Integer)


            If (Not IsDBNull(dataReader("LoanId"))) Then _
                c_loansuit.LoanId = CType(dataReader("LoanId"), Integer)


            If (Not IsDBNull(dataReader("StopInterest"))) Then _
                c_loansuit.StopInterest = CType(dataReader("StopInterest"), Boolean)


            If (Not IsDBNull(dataReader("ArbitrationSuitDate"))) Then _
                c_loansuit.ArbitrationSuitDate = CType(dataReader("ArbitrationSuitDate"), DateTime)


            If (Not IsDBNull(dataReader("InterestStopDate"))) Then _
                c_loansuit.InterestStopDate = CType(dataReader("InterestStopDate"), DateTime)


            If (Not IsDBNull(dataReader("CreatedBy"))) Then _
                c_loansuit.CreatedBy = CType(dataReader("CreatedBy"), Integer)


            If (Not IsDBNull(dataReader("CreatedOn"))) Then _
                c_loansuit.CreatedOn = CType(dataReader("CreatedOn"), DateTime)


            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then _
                c_loansuit.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)


            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then _
                c_loansuit.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)


            c_loansuitList.Add(c_loansuit)
        End While

        Return c_loansuitList

    End Function

#End Region

#Region "ToObjectList Method"

    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_LoanSuit)

        Dim c_loansuitList As List(Of c_LoanSuit)
        Dim c_loansuit As c_LoanSuit
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            c_loansuitList = New List(Of c_LoanSuit)
            c_loansuit = New c_LoanSuit()
            Dim properties() As Reflection.PropertyInfo = c_loansuit.GetType().GetProperties()

            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow
                dr = dt.Rows(i)
                c_loansuit = New c_LoanSuit()
                For Each pi As Reflection.PropertyInfo In properties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(c_loansuit, Nothing, Nothing)
                    Else
                        pi.SetValue(c_loansuit, dr(pi.Name), Nothing)
                    End If
                Next
                c_loansuitList.Add(c_loansuit)
            Next
            c_loansuit = Nothing
            properties = Nothing
            Return c_loansuitList
        End If
    End Function

#End Region
#Region "ToDataTable Method"

    Public Shared Function ToDataTable(ByVal c_loansuitList As List(Of c_LoanSuit)) As DataTable
        If c_loansuitList.Count = 0 Then
            Return Nothing
        Else
            Dim properties() As Reflection.PropertyInfo = c_loansuitList(0).GetType().GetProperties()
            Dim c_loansuit As c_LoanSuit
            Dim dr As DataRow
            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0
            While i < properties.Length
                Dim pi As Reflection.PropertyInfo = properties(i)
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                i += 1
            End While
            i = 0
            While i < c_loansuitList.Count
                c_loansuit = c_loansuitList(i)
                dr = dt.NewRow()
                Dim j As Integer = 0
                While j < properties.Length
                    Dim pi As Reflection.PropertyInfo = properties(j)
                    If pi.GetValue(c_loansuit, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(c_loansuit, Nothing)
                    End If
                    j += 1
                End While
                dt.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End If
    End Function

#End Region
End Class
End Namespace
