#Region "Namespace"
Option Explicit On
Option Strict On

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.Common
Imports System.Xml.Serialization
Imports System.Collections.Generic

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
Public Class x_ChestCashierLedgerDetailDalc 

#Region "Public Methods"

#Region "Insert"
	''' <summary>
	''' Adds an entity to the database
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	Public Shared Sub Insert (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail)

		Dim ChestCashierLedgerDetailId As Integer = Nothing
		Insert (x_chestcashierledgerdetail, Nothing, String.Empty, ChestCashierLedgerDetailId)

	End Sub

	''' <summary>
	''' Adds an entity to the database
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="connectionStringName">The connection string to connect to database</param>
	Public Shared Sub Insert (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal connectionStringName As String)

		Dim ChestCashierLedgerDetailId As Integer = Nothing
		Insert (x_chestcashierledgerdetail, Nothing, connectionStringName, ChestCashierLedgerDetailId)

	End Sub

	''' <summary>
	''' Adds an entity to the database
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="ChestCashierLedgerDetailId">The record id of the newly created row</param>
	Public Shared Sub Insert (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByRef ChestCashierLedgerDetailId As Integer)

		Insert (x_chestcashierledgerdetail, Nothing, String.Empty, ChestCashierLedgerDetailId)

	End Sub

	''' <summary>
	''' Adds an entity to the database
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="connectionStringName">The connection string to connect to database</param>
	''' <param name="ChestCashierLedgerDetailId">The record id of the newly created row</param>
	Public Shared Sub Insert (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal connectionStringName As String, ByRef ChestCashierLedgerDetailId As Integer)

		Insert (x_chestcashierledgerdetail, Nothing, connectionStringName, ChestCashierLedgerDetailId)

	End Sub

	''' <summary>
	''' Adds an entity to the database
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="transaction">The transaction context within which this operation is executed</param>
	''' <param name="ChestCashierLedgerDetailId">The record id of the newly created row</param>
	Public Shared Sub Insert (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal transaction As DbTransaction, ByRef ChestCashierLedgerDetailId As Integer)

		Insert (x_chestcashierledgerdetail, transaction, String.Empty, ChestCashierLedgerDetailId)

	End Sub

	''' <summary>
	''' Adds an entity to the database
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="transaction">The transaction context within which this operation is executed</param>
	''' <param name="connectionStringName">The connection string to connect to database</param>
	Public Shared Sub Insert (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

		Dim ChestCashierLedgerDetailId As Integer = Nothing
		Insert (x_chestcashierledgerdetail, transaction, connectionStringName, ChestCashierLedgerDetailId)

	End Sub

	''' <summary>
	''' Adds an entity to the database
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="transaction">The transaction context within which this operation is executed</param>
	Public Shared Sub Insert (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal transaction As DbTransaction)

		Dim ChestCashierLedgerDetailId As Integer = Nothing
		Insert (x_chestcashierledgerdetail, transaction, String.Empty, ChestCashierLedgerDetailId)

	End Sub

	''' <summary>
	''' Adds an entity to the database
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="transaction">The transaction context within which this operation is executed</param>
	''' <param name="connectionStringName">The connection string to connect to database</param>
	''' <param name="ChestCashierLedgerDetailId">The record id of the newly created row</param>
	Public Shared Sub Insert (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChestCashierLedgerDetailId As Integer)

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlInsertCommand As StringBuilder = New StringBuilder()

        sqlInsertCommand.Append("insert into x_ChestCashierLedgerDetail(")
        sqlInsertCommand.Append("[ChestCashierLedgerId], [DenominationId], [Quantity], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifedOn]")
        sqlInsertCommand.Append(") values( ")
        sqlInsertCommand.Append(String.Format("{0}", db.BuildParameterName("ChestCashierLedgerId")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("DenominationId")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("Quantity")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifedOn")))
        sqlInsertCommand.Append(")")

        sqlInsertCommand.Append(" select scope_identity()")

        ' Set the command type
        dbCommand = db.GetSqlStringCommand(sqlInsertCommand.ToString())
        Dim o_ChestCashierLedgerId As Object
        If x_chestcashierledgerdetail.ChestCashierLedgerId.HasValue Then
            o_ChestCashierLedgerId = x_chestcashierledgerdetail.ChestCashierLedgerId
        Else
            o_ChestCashierLedgerId = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChestCashierLedgerId"), DbType.Int32, o_ChestCashierLedgerId)

        Dim o_DenominationId As Object
        If x_chestcashierledgerdetail.DenominationId.HasValue Then
            o_DenominationId = x_chestcashierledgerdetail.DenominationId
        Else
            o_DenominationId = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, o_DenominationId)

        Dim o_Quantity As Object
        If x_chestcashierledgerdetail.Quantity.HasValue Then
            o_Quantity = x_chestcashierledgerdetail.Quantity
        Else
            o_Quantity = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Quantity"), DbType.Int32, o_Quantity)

        Dim o_CreatedBy As Object
        If x_chestcashierledgerdetail.CreatedBy.HasValue Then
            o_CreatedBy = x_chestcashierledgerdetail.CreatedBy
        Else
            o_CreatedBy = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o_CreatedBy)

        Dim o_CreatedOn As Object
        If x_chestcashierledgerdetail.CreatedOn.HasValue AndAlso x_chestcashierledgerdetail.CreatedOn.Value <> DateTime.MinValue Then
            o_CreatedOn = x_chestcashierledgerdetail.CreatedOn
        Else
            o_CreatedOn = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o_CreatedOn)

        Dim o_LastModifiedBy As Object
        If x_chestcashierledgerdetail.LastModifiedBy.HasValue Then
            o_LastModifiedBy = x_chestcashierledgerdetail.LastModifiedBy
        Else
            o_LastModifiedBy = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o_LastModifiedBy)

        Dim o_LastModifedOn As Object
        If x_chestcashierledgerdetail.LastModifedOn.HasValue AndAlso x_chestcashierledgerdetail.LastModifedOn.Value <> DateTime.MinValue Then
            o_LastModifedOn = x_chestcashierledgerdetail.LastModifedOn
        Else
            o_LastModifedOn = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifedOn"), DbType.DateTime, o_LastModifedOn)


        Try
            If transaction Is Nothing Then
                ChestCashierLedgerDetailId = CInt(db.ExecuteScalar(dbCommand))
            Else
                ChestCashierLedgerDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

	End Sub

#End Region

#Region "Update"
	''' <summary>
	''' Updates a record in the database. This overload uses the key column(s) in the where clause
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	Public Shared Function Update (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail) As Integer

		 Return Update(x_chestcashierledgerdetail, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Updates a record in the database. This overload uses the key column(s) in the where clause
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="transaction">The transaction context within which this operation is executed</param>
	Public Shared Function Update (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal transaction As DbTransaction) As Integer

		 Return Update(x_chestcashierledgerdetail, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Updates a record in the database. This overload uses the key column(s) in the where clause
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="transaction">The transaction context within which this operation is executed</param>
	''' <param name="connectionStringName">The connection string to connect to database</param>
	Public Shared Function Update (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		 Return Update(x_chestcashierledgerdetail, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Updates a record in the database. This overload uses the specified criteria in the parameter in the where clause
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="criteria">The condition based on which records are updated</param>
	Public Shared Function Update (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal criteria As String) As Integer

		Return Update(x_chestcashierledgerdetail, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Updates a record in the database. This overload uses the specified criteria in the parameter in the where clause
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="criteria">The condition based on which records are updated</param>
	''' <param name="connectionStringName">The connection string to connect to database</param>
	Public Shared Function Update (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(x_chestcashierledgerdetail, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Updates a record in the database. This overload uses the specified criteria in the parameter in the where clause
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="criteria">The condition based on which records are updated</param>
	''' <param name="transaction">The transaction context within which this operation is executed</param>
	Public Shared Function Update (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Update(x_chestcashierledgerdetail, criteria, transaction, String.Empty)

	 End Function

	''' <summary>
	''' Updates a record in the database. This overload uses the specified criteria in the parameter in the where clause
	''' </summary>
	'''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
	''' <param name="criteria">The condition based on which records are updated</param>
	''' <param name="transaction">The transaction context within which this operation is executed</param>
	''' <param name="connectionStringName">The connection string to connect to database</param>
	Public Shared Function Update (ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlUpdateCommand As StringBuilder = New StringBuilder()

        If x_chestcashierledgerdetail.ChestCashierLedgerId.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then sqlUpdateCommand.Append(", ")
            sqlUpdateCommand.AppendFormat("ChestCashierLedgerId = {0}", db.BuildParameterName("ChestCashierLedgerId"))
        End If

        If x_chestcashierledgerdetail.DenominationId.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then sqlUpdateCommand.Append(", ")
            sqlUpdateCommand.AppendFormat("DenominationId = {0}", db.BuildParameterName("DenominationId"))
        End If

        If x_chestcashierledgerdetail.Quantity.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then sqlUpdateCommand.Append(", ")
            sqlUpdateCommand.AppendFormat("Quantity = {0}", db.BuildParameterName("Quantity"))
        End If

        If x_chestcashierledgerdetail.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then sqlUpdateCommand.Append(", ")
            sqlUpdateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_chestcashierledgerdetail.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then sqlUpdateCommand.Append(", ")
            sqlUpdateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_chestcashierledgerdetail.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then sqlUpdateCommand.Append(", ")
            sqlUpdateCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_chestcashierledgerdetail.LastModifedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then sqlUpdateCommand.Append(", ")
            sqlUpdateCommand.AppendFormat("LastModifedOn = {0}", db.BuildParameterName("LastModifedOn"))
        End If

        If sqlUpdateCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlUpdateCommand.AppendFormat("  where  ChestCashierLedgerDetailId = {0}", db.BuildParameterName("ChestCashierLedgerDetailId"))
        Else
            sqlUpdateCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlUpdateCommand.Insert(0, "update x_ChestCashierLedgerDetail set ")

        ' Set the command type
        dbCommand = db.GetSqlStringCommand(sqlUpdateCommand.ToString())

        If x_chestcashierledgerdetail.ChestCashierLedgerId.HasValue Then
            If x_chestcashierledgerdetail.ChestCashierLedgerId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChestCashierLedgerId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChestCashierLedgerId"), DbType.Int32, x_chestcashierledgerdetail.ChestCashierLedgerId)
            End If
        End If
        If x_chestcashierledgerdetail.DenominationId.HasValue Then
            If x_chestcashierledgerdetail.DenominationId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, x_chestcashierledgerdetail.DenominationId)
            End If
        End If
        If x_chestcashierledgerdetail.Quantity.HasValue Then
            If x_chestcashierledgerdetail.Quantity.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Quantity"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Quantity"), DbType.Int32, x_chestcashierledgerdetail.Quantity)
            End If
        End If
        If x_chestcashierledgerdetail.CreatedBy.HasValue Then
            If x_chestcashierledgerdetail.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_chestcashierledgerdetail.CreatedBy)
            End If
        End If
        If x_chestcashierledgerdetail.CreatedOn.HasValue Then
            If x_chestcashierledgerdetail.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_chestcashierledgerdetail.CreatedOn)
            End If
        End If
        If x_chestcashierledgerdetail.LastModifiedBy.HasValue Then
            If x_chestcashierledgerdetail.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chestcashierledgerdetail.LastModifiedBy)
            End If
        End If
        If x_chestcashierledgerdetail.LastModifedOn.HasValue Then
            If x_chestcashierledgerdetail.LastModifedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifedOn"), DbType.DateTime, x_chestcashierledgerdetail.LastModifedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ChestCashierLedgerDetailId"), DbType.Int32, x_chestcashierledgerdetail.ChestCashierLedgerDetailId)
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
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "Delete"
    ''' <summary>
    ''' Deletes a record from the database. This overload uses the key columns in x_chestcashierledgerdetail for the where clause
    ''' </summary>
    '''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
    Public Shared Function Delete(ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail) As Integer

        Return Delete(x_chestcashierledgerdetail, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the database. This overload uses the key columns in x_chestcashierledgerdetail for the where clause
    ''' </summary>
    '''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
    ''' <param name="transaction">The transaction context within which this operation is executed</param>
    Public Shared Function Delete(ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal transaction As DbTransaction) As Integer

        Return Delete(x_chestcashierledgerdetail, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the database. This overload uses the key columns in x_chestcashierledgerdetail for the where clause
    ''' </summary>
    '''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
    ''' <param name="transaction">The transaction context within which this operation is executed</param>
    ''' <param name="connectionStringName">The connection string to connect to database</param>
    Public Shared Function Delete(ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(x_chestcashierledgerdetail, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes a record from the database. This overload uses the specified criteria in the place of key column(s) in x_chestcashierledgerdetail for the where clause
    ''' </summary>
    ''' <param name="criteria">The condition based on which records are deleted</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    '''<param name="criteria">The condition based on which records are deleted</param>
    ''' <param name="connectionStringName">The connection string to connect to database</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes a record from the database. This overload uses the specified criteria in the place of key column(s) in x_chestcashierledgerdetail for the where clause
    ''' </summary>
    ''' <param name="criteria">The condition based on which records are deleted</param>
    ''' <param name="transaction">The transaction context within which this operation is executed</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the database. This overload uses the specified criteria in the place of key column(s) in x_chestcashierledgerdetail for the where clause
    ''' </summary>
    '''<param name="x_chestcashierledgerdetail">Data object for which data to be persisted in the database</param>
    ''' <param name="criteria">The condition based on which records are deleted</param>
    ''' <param name="transaction">The transaction context within which this operation is executed</param>
    ''' <param name="connectionStringName">The connection string to connect to database</param>
    Public Shared Function Delete(ByVal x_chestcashierledgerdetail As x_ChestCashierLedgerDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlDeleteCommand As StringBuilder = New StringBuilder()
        sqlDeleteCommand.AppendFormat("delete from x_ChestCashierLedgerDetail")

        If String.IsNullOrEmpty(criteria) Then

            sqlDeleteCommand.AppendFormat(" where ChestCashierLedgerDetailId =  {0}", db.BuildParameterName("ChestCashierLedgerDetailId"))
        Else
            sqlDeleteCommand.AppendFormat(" where {0}", criteria)
        End If

        ' Set the command type
        dbCommand = db.GetSqlStringCommand(sqlDeleteCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("ChestCashierLedgerDetailId"), DbType.Int32, x_chestcashierledgerdetail.ChestCashierLedgerDetailId)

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
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "Retrieve"
    ''' <summary>
    ''' Retrieves an entity from the database based on the specified criteria
    ''' </summary>
    ''' <param name="criteria">The condition based on which records are retrieved</param>
    ''' <param name="connectionStringName">The connection string to connect to database</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ChestCashierLedgerDetail)

        Dim sqlSelectCommand As String = "select * from x_ChestCashierLedgerDetail"
        Dim db As Database
        If Not String.IsNullOrEmpty(criteria) Then
            sqlSelectCommand += " where " + criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlSelectCommand), DbDataReader)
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
    ''' Retrieves an entity from the database based on the specified criteria
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_ChestCashierLedgerDetail)

        Retrieve = Retrieve(String.Empty, String.Empty)

    End Function
	
    ''' <summary>
    ''' Retrieves an entity from the database based on the specified criteria
    ''' </summary>
    ''' <param name="criteria">The condition based on which records are retrieved</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ChestCashierLedgerDetail)

        Retrieve = Retrieve(criteria, String.Empty)

    End Function
	

    ''' <summary>
    ''' Retrieves an entity from the database based on the primary key
    ''' </summary>
    ''' <param name="chestcashierledgerdetailid"></param>
    ''' <param name="connectionStringName">The connection string to connect to database</param>
    Public Shared Function RetrieveByKey(ByVal chestcashierledgerdetailid As Integer, ByVal connectionStringName As String) As x_ChestCashierLedgerDetail
        Dim x_chestcashierledgerdetailList As List(Of x_ChestCashierLedgerDetail) = Retrieve(String.Format("ChestCashierLedgerDetailId = {0}", chestcashierledgerdetailid), connectionStringName)

        If x_chestcashierledgerdetailList.Count = 0 Then
            Return Nothing
        End If

        Return x_chestcashierledgerdetailList(0)
    End Function

    ''' <summary>
    ''' Retrieves an entity from the database based on the primary key
    ''' </summary>
    ''' <param name="chestcashierledgerdetailid"></param>
    Public Shared Function RetrieveByKey(ByVal chestcashierledgerdetailid As Integer) As x_ChestCashierLedgerDetail

        RetrieveByKey = RetrieveByKey(chestcashierledgerdetailid , String.Empty)

    End Function
#End Region

#End Region

#Region "Private Methods"

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ChestCashierLedgerDetail)
        Dim x_chestcashierledgerdetailList As List(Of x_ChestCashierLedgerDetail) = New List(Of x_ChestCashierLedgerDetail)()
        Dim x_chestcashierledgerdetail As x_ChestCashierLedgerDetail
        Do While dataReader.Read()

            x_chestcashierledgerdetail = New x_ChestCashierLedgerDetail()
            If Not IsDBNull(dataReader("ChestCashierLedgerDetailId")) Then x_chestcashierledgerdetail.ChestCashierLedgerDetailId = CInt(dataReader("ChestCashierLedgerDetailId"))
            If Not IsDBNull(dataReader("ChestCashierLedgerId")) Then x_chestcashierledgerdetail.ChestCashierLedgerId = CInt(dataReader("ChestCashierLedgerId"))
            If Not IsDBNull(dataReader("DenominationId")) Then x_chestcashierledgerdetail.DenominationId = CInt(dataReader("DenominationId"))
            If Not IsDBNull(dataReader("Quantity")) Then x_chestcashierledgerdetail.Quantity = CInt(dataReader("Quantity"))
            If Not IsDBNull(dataReader("CreatedBy")) Then x_chestcashierledgerdetail.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then x_chestcashierledgerdetail.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifiedBy")) Then x_chestcashierledgerdetail.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            If Not IsDBNull(dataReader("LastModifedOn")) Then x_chestcashierledgerdetail.LastModifedOn = CDate(dataReader("LastModifedOn"))

            x_chestcashierledgerdetailList.Add(x_chestcashierledgerdetail)

        Loop
        BuildList = x_chestcashierledgerdetailList
    End Function

    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ChestCashierLedgerDetail)

        Dim dr As DataRow
        Dim pi() As System.Reflection.PropertyInfo
        Dim i As Integer
        Dim x_chestcashierledgerdetailList As List(Of x_ChestCashierLedgerDetail) = New List(Of x_ChestCashierLedgerDetail)
        Dim x_chestcashierledgerdetail As x_ChestCashierLedgerDetail

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        x_chestcashierledgerdetail = New x_ChestCashierLedgerDetail
        pi = x_chestcashierledgerdetail.GetType.GetProperties()

        For i = 0 To dt.Rows.Count - 1

            dr = dt.Rows(i)
            x_chestcashierledgerdetail = New x_ChestCashierLedgerDetail
            For Each prop As System.Reflection.PropertyInfo In pi

                If dr(prop.Name) Is System.DBNull.Value Then
                    prop.SetValue(x_chestcashierledgerdetail, Nothing, Nothing)
                Else
                    prop.SetValue(x_chestcashierledgerdetail, dr(prop.Name), Nothing)
                End If

            Next
            x_chestcashierledgerdetailList.Add(x_chestcashierledgerdetail)
        Next

        x_chestcashierledgerdetail = Nothing
        pi = Nothing
        Return x_chestcashierledgerdetailList

    End Function

    Public Shared Function ToDataTable(ByVal x_chestcashierledgerdetailList As List(Of x_ChestCashierLedgerDetail)) As DataTable

        Dim dr As DataRow
        Dim dt As DataTable
        Dim pi() As System.Reflection.PropertyInfo
        Dim i As Integer
        Dim x_chestcashierledgerdetail As x_ChestCashierLedgerDetail

        If x_chestcashierledgerdetailList.Count = 0 Then
            Return Nothing
        End If

        pi = x_chestcashierledgerdetailList(0).GetType.GetProperties()
        dt = New DataTable

        i = 0
        While i < pi.Length

            Dim pt As System.Type = pi(i).PropertyType
            If pt.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi(i).Name, System.Type.GetType(pt.ToString().Substring(pt.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi(i).Name, pi(i).PropertyType))
            End If

            i += 1
        End While

        i = 0
        While i < x_chestcashierledgerdetailList.Count
            x_chestcashierledgerdetail = x_chestcashierledgerdetailList(i)
            dr = dt.NewRow

            For Each prop As System.Reflection.PropertyInfo In pi

                If prop.GetValue(x_chestcashierledgerdetail, Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(x_chestcashierledgerdetail, Nothing)
                End If

            Next

            dt.Rows.Add(dr)
            i += 1
        End While

        dr = Nothing
        pi = Nothing
        Return dt

    End Function

#End Region

End Class
End Namespace
