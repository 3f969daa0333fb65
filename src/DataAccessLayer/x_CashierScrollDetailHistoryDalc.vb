Imports System
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports System.Collections.Generic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	Public Class x_CashierScrollDetailHistoryDalc

#Region "CashierScrollDetailHistory Insert/Update/Delete/Select"

        ''' <summary>
        ''' This method insert a record into the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        Public Shared Sub Insert(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory)
            Insert(x_cashierscrolldetailhistory, Nothing, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' This method insert a record into the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="connectionStringName">A x_CashierScrollDetailHistory connectionStringName.</param>
        Public Shared Sub Insert(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, Byval connectionStringName As String)
            Insert(x_cashierscrolldetailhistory, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' This method insert a record into the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="CashierScrollDetailHistoryId">Out parameter for getting newly inserted CashierScrollDetailHistoryId.</param>
        Public Shared Sub Insert(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByRef CashierScrollDetailHistoryId As Int32)
            Insert(x_cashierscrolldetailhistory, Nothing, String.Empty, CashierScrollDetailHistoryId)
        End Sub

        ''' <summary>
        ''' This method insert a record into the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="connectionStringName">A x_CashierScrollDetailHistory connectionStringName.</param>
        ''' <param name="CashierScrollDetailHistoryId">Out parameter for getting newly inserted CashierScrollDetailHistoryId.</param>
        Public Shared Sub Insert(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, Byval connectionStringName As String, ByRef CashierScrollDetailHistoryId As Int32)
            Insert(x_cashierscrolldetailhistory, Nothing, connectionStringName, CashierScrollDetailHistoryId)
        End Sub

        ''' <summary>
        ''' This method insert a record into the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="transaction">A transaction object.</param>
        ''' <param name="CashierScrollDetailHistoryId">Out parameter for getting newly inserted CashierScrollDetailHistoryId.</param>
        Public Shared Sub Insert(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal transaction As DbTransaction, ByRef CashierScrollDetailHistoryId As Int32)
            Insert(x_cashierscrolldetailhistory, transaction, String.Empty, CashierScrollDetailHistoryId)
        End Sub

        ''' <summary>
        ''' This method insert a record into the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="transaction">A transaction object.</param>
        ''' <param name="connectionStringName">A x_CashierScrollDetailHistory connectionStringName.</param>
        Public Shared Sub Insert(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal transaction As DbTransaction, Byval connectionStringName As String)
            Insert(x_cashierscrolldetailhistory, transaction, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' This method insert a record into the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="transaction">A transaction object.</param>
        Public Shared Sub Insert(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal transaction As DbTransaction)
            Insert(x_cashierscrolldetailhistory, transaction, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' This method insert a record into the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="transaction">A transaction object.</param>
        ''' <param name="connectionStringName">A x_CashierScrollDetailHistory connectionStringName.</param>
        ''' <param name="CashierScrollDetailHistoryId">Out parameter for getting newly inserted CashierScrollDetailHistoryId.</param>
        Public Shared Sub Insert(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal transaction As DbTransaction, Byval connectionStringName As String, ByRef CashierScrollDetailHistoryId As Int32)

            '   Create a database object.
            Dim db As Database

            '   Check for any specific connection string specified.
            If String.IsNullOrEmpty(connectionStringName) Then

                '   Create instance of database using ConnectionStringName specified in config file.

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else

                '   Create instance of database using connection string name at config file.

                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCmd As DbCommand
            Dim _value As Object

			'	Build Insert SQL.
			Dim sql As New StringBuilder()

            sql.Append("insert into x_CashierScrollDetailHistory(")
			sql.Append("[CashierScrollHistoryId], [DenominationId], [Quantity], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            sql.AppendFormat("{0}", db.BuildParameterName("CashierScrollHistoryId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("DenominationId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Quantity"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sql.Append(")")

            sql.Append(" select scope_identity()")

            '   Create the database object.
            dbCmd = db.GetSqlStringCommand(sql.ToString())

            '	Add parameters.

                If x_cashierscrolldetailhistory.CashierScrollHistoryId IsNot Nothing Then
                    _value = x_cashierscrolldetailhistory.CashierScrollHistoryId
                Else

                    _value = DBNull.Value

                End If

                db.AddInParameter(dbCmd, db.BuildParameterName("CashierScrollHistoryId"), DbType.Int32, _value)

                If x_cashierscrolldetailhistory.DenominationId IsNot Nothing Then
                    _value = x_cashierscrolldetailhistory.DenominationId
                Else

                    _value = DBNull.Value

                End If

                db.AddInParameter(dbCmd, db.BuildParameterName("DenominationId"), DbType.Int32, _value)

                If x_cashierscrolldetailhistory.Quantity IsNot Nothing Then
                    _value = x_cashierscrolldetailhistory.Quantity
                Else

                    _value = DBNull.Value

                End If

                db.AddInParameter(dbCmd, db.BuildParameterName("Quantity"), DbType.Int32, _value)

                If x_cashierscrolldetailhistory.CreatedBy IsNot Nothing Then
                    _value = x_cashierscrolldetailhistory.CreatedBy
                Else

                    _value = DBNull.Value

                End If

                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, _value)

                If x_cashierscrolldetailhistory.CreatedOn IsNot Nothing AndAlso x_cashierscrolldetailhistory.CreatedOn.Value <> DateTime.MinValue Then
                    _value = x_cashierscrolldetailhistory.CreatedOn
                Else

                    _value = DBNull.Value

                End If

                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, _value)

                If x_cashierscrolldetailhistory.LastModifiedBy IsNot Nothing Then
                    _value = x_cashierscrolldetailhistory.LastModifiedBy
                Else

                    _value = DBNull.Value

                End If

                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, _value)

                If x_cashierscrolldetailhistory.LastModifiedOn IsNot Nothing AndAlso x_cashierscrolldetailhistory.LastModifiedOn.Value <> DateTime.MinValue Then
                    _value = x_cashierscrolldetailhistory.LastModifiedOn
                Else

                    _value = DBNull.Value

                End If

                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, _value)

	
            Try
                If transaction Is Nothing Then

            CashierScrollDetailHistoryId = CInt(db.ExecuteScalar(dbCmd))


                Else

            CashierScrollDetailHistoryId = CInt(db.ExecuteScalar(dbCmd, transaction))


                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCmd.Connection IsNot Nothing Then
                        If dbCmd.Connection.State = Data.ConnectionState.Open Then
                            dbCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub
        ''' <summary>
        ''' This method updates a record in the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Update(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory) As Int32

            Return Update(x_cashierscrolldetailhistory, Nothing, Nothing, String.Empty)

        End Function


        ''' <summary>
        ''' This method updates a record in the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Update(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal transaction As DbTransaction) As Int32

            Return Update(x_cashierscrolldetailhistory, Nothing, transaction, String.Empty)

        End Function


        ''' <summary>
        ''' This method updates a record in the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Update(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal transaction As DbTransaction, Byval connectionStringName As String) As Int32

            Return Update(x_cashierscrolldetailhistory, Nothing, transaction, connectionStringName)

        End Function


        ''' <summary>
        ''' This method updates a record in the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Update(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal criteria As String) As Int32

            Return Update(x_cashierscrolldetailhistory, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <param name="connectionStringName">A x_CashierScrollDetailHistory connectionStringName.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Update(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal criteria As String, Byval connectionStringName As String) As Int32

            Return Update(x_cashierscrolldetailhistory, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' This method updates a record in the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <param name="transaction">A transaction object.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Update(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Return Update(x_cashierscrolldetailhistory, criteria, transaction, String.Empty)

        End Function
        ''' <summary>
        ''' This method updates a record in the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <param name="transaction">A transaction object.</param>
        ''' <param name="connectionStringName">A String ConnectionStringName.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Update(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal criteria As String, ByVal transaction As DbTransaction, Byval connectionStringName As String) As Int32

            '	Create a database object.
            Dim db As Database

            '   Check for any specific connection string specified.
            If String.IsNullOrEmpty(connectionStringName) Then

                '   Create instance of database using ConnectionStringName specified in config file.

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else

                '   Create instance of database using connection string name at config file.

                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCmd As DbCommand
            Dim sql As New StringBuilder()

			
            If x_cashierscrolldetailhistory.CashierScrollHistoryId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString())Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CashierScrollHistoryId = {0}", db.BuildParameterName("CashierScrollHistoryId"))
            End If
            If x_cashierscrolldetailhistory.DenominationId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString())Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("DenominationId = {0}", db.BuildParameterName("DenominationId"))
            End If
            If x_cashierscrolldetailhistory.Quantity IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString())Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("Quantity = {0}", db.BuildParameterName("Quantity"))
            End If
            If x_cashierscrolldetailhistory.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString())Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_cashierscrolldetailhistory.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString())Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_cashierscrolldetailhistory.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString())Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_cashierscrolldetailhistory.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString())Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sql.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  CashierScrollDetailHistoryId = {0}", db.BuildParameterName("CashierScrollDetailHistoryId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            sql.Insert(0, "update x_CashierScrollDetailHistory set ")

            '   Create the database object.
            dbCmd = db.GetSqlStringCommand(sql.ToString())

            '	Do a null check and only then add parameter.
			
            If x_cashierscrolldetailhistory.CashierScrollHistoryId IsNot Nothing Then
                If x_cashierscrolldetailhistory.CashierScrollHistoryId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("CashierScrollHistoryId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("CashierScrollHistoryId"), DbType.Int32, x_cashierscrolldetailhistory.CashierScrollHistoryId)
                End If
            End If
            If x_cashierscrolldetailhistory.DenominationId IsNot Nothing Then
                If x_cashierscrolldetailhistory.DenominationId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("DenominationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("DenominationId"), DbType.Int32, x_cashierscrolldetailhistory.DenominationId)
                End If
            End If
            If x_cashierscrolldetailhistory.Quantity IsNot Nothing Then
                If x_cashierscrolldetailhistory.Quantity.Value = Int32.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("Quantity"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("Quantity"), DbType.Int32, x_cashierscrolldetailhistory.Quantity)
                End If
            End If
            If x_cashierscrolldetailhistory.CreatedBy IsNot Nothing Then
                If x_cashierscrolldetailhistory.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_cashierscrolldetailhistory.CreatedBy)
                End If
            End If
            If x_cashierscrolldetailhistory.CreatedOn IsNot Nothing Then
                If x_cashierscrolldetailhistory.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_cashierscrolldetailhistory.CreatedOn)
                End If
            End If
            If x_cashierscrolldetailhistory.LastModifiedBy IsNot Nothing Then
                If x_cashierscrolldetailhistory.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_cashierscrolldetailhistory.LastModifiedBy)
                End If
            End If
            If x_cashierscrolldetailhistory.LastModifiedOn IsNot Nothing Then
                If x_cashierscrolldetailhistory.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_cashierscrolldetailhistory.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("CashierScrollDetailHistoryId"), DbType.Int32, x_cashierscrolldetailhistory.CashierScrollDetailHistoryId)
            End If

            '	Execute the query.
            Try
                If transaction Is Nothing Then

                    Return db.ExecuteNonQuery(dbCmd)


                Else

                    Return db.ExecuteNonQuery(dbCmd, transaction)

                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCmd.Connection IsNot Nothing Then
                        If dbCmd.Connection.State = Data.ConnectionState.Open Then
                            dbCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' This method deletes a record from the x_CashierScrollDetailHistory table by its primary key.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">x_CashierScrollDetailHistory object. to retrieve the record</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Delete(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory) As Int32
            Return Delete(x_cashierscrolldetailhistory, Nothing, Nothing, String.Empty)
        End Function


        ''' <summary>
        ''' This method deletes a record from the x_CashierScrollDetailHistory table by its primary key.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Delete(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal transaction As DbTransaction) As Int32
            Return Delete(x_cashierscrolldetailhistory, Nothing, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' This method deletes a record from the x_CashierScrollDetailHistory table by its primary key.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Delete(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal transaction As DbTransaction, Byval connectionStringName As String) As Int32
            Return Delete(x_cashierscrolldetailhistory, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes records from the x_CashierScrollDetailHistory table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Delete(ByVal criteria As String) As Int32
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function


        ''' <summary>
        ''' This method deletes records from the x_CashierScrollDetailHistory table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <param name="connectionStringName">A x_CashierScrollDetailHistory connectionStringName.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Delete(ByVal criteria As String, Byval connectionStringName As String) As Int32
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function


        ''' <summary>
        ''' This method deletes records from the x_CashierScrollDetailHistory table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <param name="transaction">A transaction object.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes records from the x_CashierScrollDetailHistory table by primary key or criteria.
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistory">A x_CashierScrollDetailHistory object.</param>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <param name="transaction">A transaction object</param>
        ''' <param name="connectionStringName">A String ConnectionStringName.</param>
        ''' <returns>Number of rows effected.</returns>
        Public Shared Function Delete(ByVal x_cashierscrolldetailhistory As x_CashierScrollDetailHistory, ByVal criteria As String, ByVal transaction As DbTransaction, Byval connectionStringName As String) As Int32

            '	Create a database object.
            Dim db As Database

            '   Check for any specific connection string specified.
            If String.IsNullOrEmpty(connectionStringName) Then

                '   Create instance of database using ConnectionStringName specified in config file.

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else

                '   Create instance of database using connection string name at config file.

                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCmd As DbCommand
            Dim sql As New StringBuilder()
            sql.AppendFormat("delete from x_CashierScrollDetailHistory")
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where CashierScrollDetailHistoryId =  {0}", db.BuildParameterName("CashierScrollDetailHistoryId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            '   Create the database object.
            dbCmd = db.GetSqlStringCommand(sql.ToString())

            '	Add parameters.

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("CashierScrollDetailHistoryId"), DbType.Int32, x_cashierscrolldetailhistory.CashierScrollDetailHistoryId)
            End If

            Try
                If transaction Is Nothing Then

                    Return db.ExecuteNonQuery(dbCmd)


                Else

                    Return db.ExecuteNonQuery(dbCmd, transaction)

                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCmd.Connection IsNot Nothing Then
                        If dbCmd.Connection.State = Data.ConnectionState.Open Then
                            dbCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function
        ''' <summary>
        ''' This method retrieves records from the x_CashierScrollDetailHistory table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <param name="connectionStringName">A x_CashierScrollDetailHistory connectionStringName.</param>
        ''' <returns>List of x_CashierScrollDetailHistory objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, Byval connectionStringName As String) As List(Of X_CashierScrollDetailHistory)

            Dim sql As String = "select * from x_CashierScrollDetailHistory"

            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If

            '	Create a database object.
            Dim db As Database

            '   Check for any specific connection string specified.
            If String.IsNullOrEmpty(connectionStringName) Then

                '   Create instance of database using ConnectionStringName specified in config file.

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else

                '   Create instance of database using connection string name at config file.

                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing

            Try
                reader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
				If reader IsNot Nothing Then
					If Not reader.IsClosed Then
						reader.Close()
					End If
				End If
            End Try

        End Function

        ''' <summary>
        ''' This method retrieves all records from the x_CashierScrollDetailHistory table.
        ''' </summary>
        ''' <returns>List of x_CashierScrollDetailHistory objects.</returns>
        Public Shared Function Retrieve() As List(Of X_CashierScrollDetailHistory)

            Return Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' This method retrieves records from the x_CashierScrollDetailHistory table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">An additional criteria to apply.</param>
        ''' <returns>List of x_CashierScrollDetailHistory objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of X_CashierScrollDetailHistory)

            Return Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        ''' This method retrieves a record from the x_CashierScrollDetailHistory table by its primary key.
        ''' </summary>
        ''' <param name="cashierscrolldetailhistoryid"></param>
        ''' <param name="connectionStringName">A x_CashierScrollDetailHistory connectionStringName.</param>
        ''' <returns>x_CashierScrollDetailHistory</returns>
        Public Shared Function RetrieveByKey(Byval cashierscrolldetailhistoryid As Int32, Byval connectionStringName As String) As X_CashierScrollDetailHistory

            Dim l As List(Of X_CashierScrollDetailHistory) = Retrieve(String.Format("CashierScrollDetailHistoryId = {0}", cashierscrolldetailhistoryid), connectionStringName)

            If l.Count = 0 Then
                Return Nothing
            End If

            Return l(0)

        End Function

        ''' <summary>
        ''' This method retrieves a record from the x_CashierScrollDetailHistory table by its primary key.
        ''' </summary>
        ''' <param name="cashierscrolldetailhistoryid"></param>
        ''' <returns>x_CashierScrollDetailHistory</returns>
        Public Shared Function RetrieveByKey(Byval cashierscrolldetailhistoryid As Int32) As X_CashierScrollDetailHistory

            Dim l As X_CashierScrollDetailHistory = RetrieveByKey(cashierscrolldetailhistoryid,String.Empty)
			return l
        End Function

        ''' <summary>
        ''' This method builds a List of x_CashierScrollDetailHistory objects.
        ''' </summary>
        Private Shared Function BuildList(Byval dataReader As DbDataReader) As List(Of x_CashierScrollDetailHistory)

            Dim results As List(Of x_CashierScrollDetailHistory) = New List(Of x_CashierScrollDetailHistory)()

            Dim tempX_CashierScrollDetailHistory As X_CashierScrollDetailHistory

            While dataReader.Read()

                tempX_CashierScrollDetailHistory = New X_CashierScrollDetailHistory()

                If Not IsDBNull(dataReader("CashierScrollDetailHistoryId")) Then
                    tempX_CashierScrollDetailHistory.CashierScrollDetailHistoryId = CInt(dataReader("CashierScrollDetailHistoryId"))
                End If
                If Not IsDBNull(dataReader("CashierScrollHistoryId")) Then
                    tempX_CashierScrollDetailHistory.CashierScrollHistoryId = CInt(dataReader("CashierScrollHistoryId"))
                End If
                If Not IsDBNull(dataReader("DenominationId")) Then
                    tempX_CashierScrollDetailHistory.DenominationId = CInt(dataReader("DenominationId"))
                End If
                If Not IsDBNull(dataReader("Quantity")) Then
                    tempX_CashierScrollDetailHistory.Quantity = CInt(dataReader("Quantity"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    tempX_CashierScrollDetailHistory.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    tempX_CashierScrollDetailHistory.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    tempX_CashierScrollDetailHistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    tempX_CashierScrollDetailHistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                results.Add(tempX_CashierScrollDetailHistory)

            End While

            Return results

        End Function

		''' <summary>
        ''' This function set the DataTable to X_CashierScrollDetailHistory list
        ''' </summary>
        ''' <param name="dt">DataTable input parameter</param>
        ''' <returns>List of X_CashierScrollDetailHistory</returns>        
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of X_CashierScrollDetailHistory)

            ' Check if data table has record(s)

            If (dt.Rows.Count = 0) Then

                ' If data table has no record(s) than set this to nothing
                Return Nothing
            Else

                Dim x_cashierscrolldetailhistoryList As List(Of X_CashierScrollDetailHistory) = New List(Of X_CashierScrollDetailHistory)

                Dim x_cashierscrolldetailhistory As X_CashierScrollDetailHistory = New X_CashierScrollDetailHistory

                Dim myPropertyInfo As System.Reflection.PropertyInfo() = x_cashierscrolldetailhistory.GetType().GetProperties()

                Dim dr As DataRow

                For i As Integer = 0 To dt.Rows.Count - 1

                    dr = dt.Rows(i)

                    x_cashierscrolldetailhistory = New X_CashierScrollDetailHistory

                    For Each pi As System.Reflection.PropertyInfo In myPropertyInfo

                        If dr(pi.Name) Is DBNull.Value Then
                            pi.SetValue(x_cashierscrolldetailhistory, Nothing, Nothing)
                        Else
                            pi.SetValue(x_cashierscrolldetailhistory, dr(pi.Name), Nothing)
                        End If

                    Next

                    x_cashierscrolldetailhistoryList.Add(x_cashierscrolldetailhistory)
                Next

                x_cashierscrolldetailhistory = Nothing
                myPropertyInfo = Nothing

                Return x_cashierscrolldetailhistoryList

            End If

        End Function

        ''' <summary>
        ''' This function set the List of X_CashierScrollDetailHistory to datatable
        ''' </summary>
        ''' <param name="x_cashierscrolldetailhistoryList">List of X_CashierScrollDetailHistory </param>
        ''' <returns>DataTable</returns>        
        Public Shared Function ToDataTable(ByVal x_cashierscrolldetailhistoryList As List(Of X_CashierScrollDetailHistory)) As DataTable

            If (x_cashierscrolldetailhistoryList.Count = 0) Then

                Return Nothing
            Else

                Dim myPropertyInfo As System.Reflection.PropertyInfo() = x_cashierscrolldetailhistoryList(0).GetType().GetProperties()

                Dim dt As DataTable = New DataTable()

                Dim i As Integer = 0

                While (i < myPropertyInfo.Length)

                    Dim pi As System.Reflection.PropertyInfo = CType(myPropertyInfo(i), System.Reflection.PropertyInfo)

                    If pi.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    End If

                    i = i + 1
                End While

                i = 0

                Dim dr As DataRow

                While (i < x_cashierscrolldetailhistoryList.Count)

                    Dim x_cashierscrolldetailhistory As X_CashierScrollDetailHistory = x_cashierscrolldetailhistoryList(i)

                    dr = dt.NewRow()

                    Dim j As Integer = 0

                    While (j < myPropertyInfo.Length)

                        Dim pi As System.Reflection.PropertyInfo = CType(myPropertyInfo(j), System.Reflection.PropertyInfo)

                        If (pi.GetValue(x_cashierscrolldetailhistory, Nothing) Is Nothing) Then
                            dr(pi.Name) = DBNull.Value
                        Else
                            dr(pi.Name) = pi.GetValue(x_cashierscrolldetailhistory, Nothing)
                        End If

                        j = j + 1
                    End While

                    dt.Rows.Add(dr)

                    i = i + 1
                End While

                dr = Nothing
                myPropertyInfo = Nothing

                Return dt

            End If

        End Function

#End Region


    End Class

End Namespace
