Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection

Namespace DataAccessLayer
    Public Class sh_DividendCalculationDalc

#Region " Insert method "

        ''' <summary>
        ''' This method inserts a record into the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal sh_dividendcalculation As sh_DividendCalculation)
            Insert(sh_dividendcalculation, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal connectionStringName As String)
            Insert(sh_dividendcalculation, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="DividendCalculationId">Automatically generated Identity field. This value is available after executing this method.</param>
        ''' <remarks>This overload method does not support transaction.</remarks>
        Public Shared Sub Insert(ByVal sh_dividendcalculation As sh_DividendCalculation, ByRef DividendCalculationId As Integer)
            Insert(sh_dividendcalculation, Nothing, String.Empty, DividendCalculationId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <param name="DividendCalculationId">Automatically generated Identity field. This value is available after executing this method.</param>
        ''' <remarks>This overload method does not support transaction.</remarks>
        Public Shared Sub Insert(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal connectionStringName As String, ByRef DividendCalculationId As Integer)
            Insert(sh_dividendcalculation, Nothing, connectionStringName, DividendCalculationId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="DividendCalculationId">Automatically generated Identity field. This value is available after executing this method.</param>
        ''' <remarks>This overload method supports transaction.</remarks>
        Public Shared Sub Insert(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal transaction As DbTransaction, ByRef DividendCalculationId As Integer)
            Insert(sh_dividendcalculation, transaction, String.Empty, DividendCalculationId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <remarks>This overload method supports transaction.</remarks>
        Public Shared Sub Insert(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(sh_dividendcalculation, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <remarks>This overload method supports transaction.</remarks>
        Public Shared Sub Insert(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal transaction As DbTransaction)
            Insert(sh_dividendcalculation, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <param name="DividendCalculationId">Automatically generated Identity field. This value is available after executing this method.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DividendCalculationId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            Dim sbInsertSQL As StringBuilder = New StringBuilder
            ' create an input parameter for each field to be inserted
            sbInsertSQL.Append("insert into sh_DividendCalculation(")
            sbInsertSQL.Append("[MemberId], [FinancialYearId], [Product], [Dividend], [PaidOn], [ScrollNo], [PaidUnPaid], [Post]")
            sbInsertSQL.Append(") values( ")
            sbInsertSQL.AppendFormat("{0}", db.BuildParameterName("MemberId"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("FinancialYearId"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("Product"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("Dividend"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("PaidOn"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("ScrollNo"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("PaidUnPaid"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("Post"))
            sbInsertSQL.Append(")")

            ' for SQL server we need to return the auto generated identity value
            sbInsertSQL.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sbInsertSQL.ToString())

            ' add the input parameters and set the parameter values
            Dim objValue As Object
            If sh_dividendcalculation.MemberId.HasValue Then
                objValue = sh_dividendcalculation.MemberId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MemberId"), DbType.Int32, objValue)
            If sh_dividendcalculation.FinancialYearId.HasValue Then
                objValue = sh_dividendcalculation.FinancialYearId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, objValue)
            If Not sh_dividendcalculation.Product Is Nothing Then
                objValue = sh_dividendcalculation.Product
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Product"), DbType.String, objValue)
            If Not sh_dividendcalculation.Dividend Is Nothing Then
                objValue = sh_dividendcalculation.Dividend
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Dividend"), DbType.String, objValue)
            If sh_dividendcalculation.PaidOn.HasValue AndAlso sh_dividendcalculation.PaidOn.Value <> DateTime.MinValue Then
                objValue = sh_dividendcalculation.PaidOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PaidOn"), DbType.DateTime, objValue)
            If sh_dividendcalculation.ScrollNo.HasValue Then
                objValue = sh_dividendcalculation.ScrollNo
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ScrollNo"), DbType.Int32, objValue)
            If Not sh_dividendcalculation.PaidUnPaid Is Nothing Then
                objValue = sh_dividendcalculation.PaidUnPaid
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PaidUnPaid"), DbType.String, objValue)
            If Not sh_dividendcalculation.Post Is Nothing Then
                objValue = sh_dividendcalculation.Post
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Post"), DbType.String, objValue)

            Try
                If transaction Is Nothing Then
                    DividendCalculationId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    DividendCalculationId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region " Update method "

        ''' <summary>
        ''' This method updates a record in the sh_DividendCalculation table.  
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <remarks>This overload method does not support transaction.  It auto-generates the where clause on the Primary Key field.</remarks>
        Public Shared Function Update(ByVal sh_dividendcalculation As sh_DividendCalculation) As Integer
            Return Update(sh_dividendcalculation, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the sh_DividendCalculation table.  
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <remarks>This overload method supports transaction.  It auto-generates the where clause on the Primary Key field.</remarks>
        Public Shared Function Update(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal transaction As DbTransaction) As Integer
            Return Update(sh_dividendcalculation, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the sh_DividendCalculation table.  
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <remarks>This overload method supports transaction.  It auto-generates the where clause on the Primary Key field.</remarks>
        Public Shared Function Update(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(sh_dividendcalculation, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates a record in the sh_DividendCalculation table.  
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <remarks>This overload method does not support transaction.  The where clause is built from the passed criteria.</remarks>
        Public Shared Function Update(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal criteria As String) As Integer
            Return Update(sh_dividendcalculation, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the sh_DividendCalculation table.  
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <remarks>This overload method does not support transaction.  The where clause is built from the passed criteria.</remarks>
        Public Shared Function Update(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(sh_dividendcalculation, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates a record in the sh_DividendCalculation table.  
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <remarks>This overload method supports transaction.  The where clause is built from the passed criteria.</remarks>
        Public Shared Function Update(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(sh_dividendcalculation, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the sh_DividendCalculation table.  
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <remarks>This overload method supports transaction.  The where clause is built from the passed criteria.</remarks>
        Public Shared Function Update(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            Dim sbUpdateSQL As StringBuilder = New StringBuilder

            ' create a command parameter for each field to be updated in the update statement
            If sh_dividendcalculation.MemberId.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("MemberId = {0}", db.BuildParameterName("MemberId"))
            End If
            If sh_dividendcalculation.FinancialYearId.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("FinancialYearId = {0}", db.BuildParameterName("FinancialYearId"))
            End If
            If Not sh_dividendcalculation.Product Is Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("Product = {0}", db.BuildParameterName("Product"))
            End If
            If Not sh_dividendcalculation.Dividend Is Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("Dividend = {0}", db.BuildParameterName("Dividend"))
            End If
            If sh_dividendcalculation.PaidOn.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("PaidOn = {0}", db.BuildParameterName("PaidOn"))
            End If
            If sh_dividendcalculation.ScrollNo.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("ScrollNo = {0}", db.BuildParameterName("ScrollNo"))
            End If
            If Not sh_dividendcalculation.PaidUnPaid Is Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("PaidUnPaid = {0}", db.BuildParameterName("PaidUnPaid"))
            End If
            If Not sh_dividendcalculation.Post Is Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("Post = {0}", db.BuildParameterName("Post"))
            End If

            If sbUpdateSQL.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' auto-generate the where clause
                sbUpdateSQL.AppendFormat("  where  DividendCalculationId = {0}", db.BuildParameterName("DividendCalculationId"))
            Else
                sbUpdateSQL.AppendFormat(" where {0}", criteria)
            End If

            sbUpdateSQL.Insert(0, "update sh_DividendCalculation set ")

            dbCommand = db.GetSqlStringCommand(sbUpdateSQL.ToString())

            ' add the input parameters and set the parameter values
            If sh_dividendcalculation.MemberId.HasValue Then
                If sh_dividendcalculation.MemberId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberId"), DbType.Int32, sh_dividendcalculation.MemberId)
                End If
            End If
            If sh_dividendcalculation.FinancialYearId.HasValue Then
                If sh_dividendcalculation.FinancialYearId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, sh_dividendcalculation.FinancialYearId)
                End If
            End If
            If Not sh_dividendcalculation.Product Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Product"), DbType.String, sh_dividendcalculation.Product)
            End If
            If Not sh_dividendcalculation.Dividend Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Dividend"), DbType.String, sh_dividendcalculation.Dividend)
            End If
            If sh_dividendcalculation.PaidOn.HasValue Then
                If sh_dividendcalculation.PaidOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaidOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaidOn"), DbType.DateTime, sh_dividendcalculation.PaidOn)
                End If
            End If
            If sh_dividendcalculation.ScrollNo.HasValue Then
                If sh_dividendcalculation.ScrollNo.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ScrollNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ScrollNo"), DbType.Int32, sh_dividendcalculation.ScrollNo)
                End If
            End If
            If Not sh_dividendcalculation.PaidUnPaid Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PaidUnPaid"), DbType.String, sh_dividendcalculation.PaidUnPaid)
            End If
            If Not sh_dividendcalculation.Post Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Post"), DbType.String, sh_dividendcalculation.Post)
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DividendCalculationId"), DbType.Int32, sh_dividendcalculation.DividendCalculationId)
            End If

            Try
                If transaction Is Nothing Then
                    Dim _result As Integer = db.ExecuteNonQuery(dbCommand)
                    Return _result
                Else
                    Dim _result As Integer = db.ExecuteNonQuery(dbCommand, transaction)
                    Return _result
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region " Delete method "

        ''' <summary>
        ''' This method deletes a record from the sh_DividendCalculation table.  It will auto-generate the where clause on the Primary Key field.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <remarks>This overload method does not support transaction.</remarks>
        Public Shared Function Delete(ByVal sh_dividendcalculation As sh_DividendCalculation) As Integer
            Return Delete(sh_dividendcalculation, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the sh_DividendCalculation table.  It will auto-generate the where clause on the Primary Key field.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <remarks>This overload method supports transaction. It will auto-generate the where clause on the Primary Key field.</remarks>
        Public Shared Function Delete(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal transaction As DbTransaction) As Integer
            Return Delete(sh_dividendcalculation, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the sh_DividendCalculation table.  It will auto-generate the where clause on the Primary Key field.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <remarks>This overload method supports transaction. It will auto-generate the where clause on the Primary Key field.</remarks>
        Public Shared Function Delete(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(sh_dividendcalculation, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes records from the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="criteria">The evaluation criteria for the records to be deleted. e.g. Salary > 1000</param>
        ''' <remarks>This overload method does not support transaction.</remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes records from the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="criteria">The evaluation criteria for the records to be deleted. e.g. Salary > 1000</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <remarks>This overload method does not support transaction.</remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes records from the sh_DividendCalculation table.
        ''' </summary>
        ''' <param name="criteria">The evaluation criteria for the records to be deleted. e.g. Salary > 1000</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <remarks>This overload method supports transaction.</remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes record(s) from the sh_DividendCalculation table. If a valid sh_DividendCalculation object is passed, it will auto-generate the where clause based on the Primary Key field.
        ''' </summary>
        ''' <param name="sh_dividendcalculation">A sh_DividendCalculation object.</param>
        ''' <param name="criteria">The evaluation criteria for the records to be deleted. e.g. Salary > 1000</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <remarks>If a valid sh_DividendCalculation object is passed, it will auto-generate the where clause based on the Primary Key field.  Otherwise it will use the passed criteria.</remarks>
        Public Shared Function Delete(ByVal sh_dividendcalculation As sh_DividendCalculation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            Dim sbDeleteSQL As StringBuilder = New StringBuilder

            sbDeleteSQL.AppendFormat("delete from sh_DividendCalculation")

            If String.IsNullOrEmpty(criteria) Then
                sbDeleteSQL.AppendFormat(" where DividendCalculationId =  {0}", db.BuildParameterName("DividendCalculationId"))
            Else
                sbDeleteSQL.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sbDeleteSQL.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DividendCalculationId"), DbType.Int32, sh_dividendcalculation.DividendCalculationId)
            End If

            Try
                If transaction Is Nothing Then
                    Dim _result As Integer = db.ExecuteNonQuery(dbCommand)
                    Return _result
                Else
                    Dim _result As Integer = db.ExecuteNonQuery(dbCommand, transaction)
                    Return _result
                End If

            Catch ex As Exception
                Throw ex
            Finally

                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region " Retrieve methods "

        ''' <summary>
        ''' This method retrieves the records of the sh_DividendCalculation table based on the selection criteria.
        ''' </summary>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <returns>List</returns>
        ''' <remarks></remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sh_DividendCalculation)

            Dim sql As String = "select * from sh_DividendCalculation"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not (dataReader Is Nothing) Then
                    If Not (dataReader.IsClosed) Then
                        dataReader.Close()
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' This method retrieves all records from the sh_DividendCalculation table.
        ''' </summary>
        ''' <returns>List</returns>
        ''' <remarks></remarks>
        Public Shared Function Retrieve() As List(Of sh_DividendCalculation)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' This method retrieves the records of the sh_DividendCalculation table based on the selection criteria.
        ''' </summary>
        ''' <param name="criteria">A valid filter criteria.</param>
        ''' <returns>List</returns>
        ''' <remarks></remarks>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of sh_DividendCalculation)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' This method retrieves a single record from the sh_DividendCalculation table based on the Primary Key.
        ''' </summary>
        ''' <param name="dividendcalculationid">Primary Key.  </param>
        ''' <param name="connectionStringName">A specific connection string name.</param>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal dividendcalculationid As Integer, ByVal connectionStringName As String) As sh_DividendCalculation
            Dim list As List(Of sh_DividendCalculation) = Retrieve(String.Format("DividendCalculationId = {0}", dividendcalculationid), connectionStringName)
            If list.Count = 0 Then
                Return Nothing
            End If
            Return list(0)
        End Function

        ''' <summary>
        ''' This method retrieves a single record from the sh_DividendCalculation table based on the Primary Key.
        ''' </summary>
        ''' <param name="dividendcalculationid">Primary Key.  </param>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal dividendcalculationid As Integer) As sh_DividendCalculation
            Return RetrieveByKey(dividendcalculationid, String.Empty)
        End Function

        ''' <summary>
        ''' This method builds a List collection of sh_DividendCalculation objects from the specified IDataReader object.
        ''' </summary>
        ''' <param name="dataReader">A valid IDataReader object.</param>
        ''' <remarks></remarks>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sh_DividendCalculation)

            Dim list As List(Of sh_DividendCalculation) = New List(Of sh_DividendCalculation)

            While dataReader.Read

                Dim newsh_DividendCalculation As sh_DividendCalculation = New sh_DividendCalculation

                If Not IsDBNull(dataReader("DividendCalculationId")) Then
                    newsh_DividendCalculation.DividendCalculationId = CType(dataReader("DividendCalculationId"), Integer)
                End If
                If Not IsDBNull(dataReader("MemberId")) Then
                    newsh_DividendCalculation.MemberId = CType(dataReader("MemberId"), Integer)
                End If
                If Not IsDBNull(dataReader("FinancialYearId")) Then
                    newsh_DividendCalculation.FinancialYearId = CType(dataReader("FinancialYearId"), Integer)
                End If
                If Not IsDBNull(dataReader("Product")) Then
                    newsh_DividendCalculation.Product = CType(dataReader("Product"), String)
                End If
                If Not IsDBNull(dataReader("Dividend")) Then
                    newsh_DividendCalculation.Dividend = CType(dataReader("Dividend"), String)
                End If
                If Not IsDBNull(dataReader("PaidOn")) Then
                    newsh_DividendCalculation.PaidOn = CType(dataReader("PaidOn"), Date)
                End If
                If Not IsDBNull(dataReader("ScrollNo")) Then
                    newsh_DividendCalculation.ScrollNo = CType(dataReader("ScrollNo"), Integer)
                End If
                If Not IsDBNull(dataReader("PaidUnPaid")) Then
                    newsh_DividendCalculation.PaidUnPaid = CType(dataReader("PaidUnPaid"), String)
                End If
                If Not IsDBNull(dataReader("Post")) Then
                    newsh_DividendCalculation.Post = CType(dataReader("Post"), String)
                End If

                list.Add(newsh_DividendCalculation)

            End While

            Return list

        End Function

#End Region

#Region " ToList and ToDataTable methods "

        ''' <summary>
        ''' This method converts a DataTable to a List.
        ''' </summary>
        ''' <param name="dt">A populated DataTable object.</param>
        ''' <remarks>The passed DataTable object must have the same column names as the property names of the sh_DividendCalculation object.</remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sh_DividendCalculation)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim sh_dividendcalculationList As List(Of sh_DividendCalculation) = New List(Of sh_DividendCalculation)
            Dim sh_dividendcalculation As sh_DividendCalculation = New sh_DividendCalculation

            Dim dr As DataRow
            Dim props() As PropertyInfo = sh_dividendcalculation.GetType.GetProperties()
            Dim i As Integer = 0
            Dim p As PropertyInfo
            While i < dt.Rows.Count
                dr = dt.Rows(i)
                sh_dividendcalculation = New sh_DividendCalculation
                For Each p In props
                    If dr(p.Name) Is DBNull.Value Then
                        p.SetValue(sh_dividendcalculation, Nothing, Nothing)
                    Else
                        p.SetValue(sh_dividendcalculation, dr(p.Name), Nothing)
                    End If
                Next

                sh_dividendcalculationList.Add(sh_dividendcalculation)
                i = i + 1
            End While

            sh_dividendcalculation = Nothing
            props = Nothing

            Return sh_dividendcalculationList

        End Function

        ''' <summary>
        ''' This method converts a List to a DataTable.
        ''' </summary>
        ''' <param name="sh_dividendcalculationList">A List of sh_DividendCalculation objects.</param>
        ''' <remarks></remarks>
        Public Shared Function ToDataTable(ByVal sh_dividendcalculationList As List(Of sh_DividendCalculation)) As DataTable

            If sh_dividendcalculationList.Count = 0 Then
                Return Nothing
            End If

            Dim props() As PropertyInfo
            props = sh_dividendcalculationList.Item(0).GetType.GetProperties()
            Dim table As DataTable = New DataTable()
            Dim column As DataColumn
            Dim row As DataRow
            Dim p As PropertyInfo
            Dim i As Integer = 0

            While i < props.Length
                p = props(i)
                If p.PropertyType.IsGenericType Then
                    column = New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString.Substring(p.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True))
                Else
                    column = New DataColumn(p.Name, p.PropertyType)
                End If
                table.Columns.Add(column)
                i = i + 1
            End While

            i = 0
            Dim sh_dividendcalculation As sh_DividendCalculation
            While i < sh_dividendcalculationList.Count
                sh_dividendcalculation = sh_dividendcalculationList(i)
                row = table.NewRow()
                For Each p In props
                    If p.GetValue(sh_dividendcalculation, Nothing) Is Nothing Then
                        row(p.Name) = DBNull.Value
                    Else
                        row(p.Name) = p.GetValue(sh_dividendcalculation, Nothing)
                    End If
                Next
                table.Rows.Add(row)
                i = i + 1
            End While

            row = Nothing
            props = Nothing

            Return table

        End Function

#End Region

    End Class
End Namespace
