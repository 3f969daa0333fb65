#Region "Namespace Reffrences"

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports System.Text
Imports Pelravia.Bank.Model
Imports System.Reflection
Imports ADDAC

#End Region

#Region "Pelravia.Bank.DataAccessLayer"

Namespace DataAccessLayer

#Region "b_FinancialYearDalc"

    ''' <summary>
    ''' The Dalc class for table 'b_FinancialYear'.
    ''' </summary>
    Public Class b_FinancialYearDalc

#Region " Insert Methods "
        ''' <summary>
        ''' Inserts a record into the b_FinancialYear table. 
        ''' </summary>
        ''' <param name="b_financialyear">b_FinancialYear object to  insert</param>
    Public Shared Sub Insert(ByVal b_financialyear As b_FinancialYear)
        Dim FinancialYearId As Integer = Nothing
        Insert(b_financialyear, Nothing, String.Empty, FinancialYearId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the b_FinancialYear database table. The connectionstring name from the application configuration file is  used to connect to the database.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  insert</param>
    ''' <param name="connectionStringName">The connection string name</param>
    Public Shared Sub Insert(ByVal b_financialyear As b_FinancialYear, ByVal connectionStringName As String)
        Dim FinancialYearId As Integer = Nothing
        Insert(b_financialyear, Nothing, connectionStringName, FinancialYearId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  insert</param>
    ''' <param name="FinancialYearId">The primary key value of the record that was inserted</param>
    Public Shared Sub Insert(ByVal b_financialyear As b_FinancialYear, ByRef FinancialYearId As Integer)
        Insert(b_financialyear, Nothing, String.Empty, FinancialYearId)
    End Sub

    Public Shared Sub Insert(ByVal b_financialyear As b_FinancialYear, ByVal connectionStringName As String, ByRef FinancialYearId As Integer)
        Insert(b_financialyear, Nothing, connectionStringName, FinancialYearId)
    End Sub

    Public Shared Sub Insert(ByVal b_financialyear As b_FinancialYear, ByVal transaction As DbTransaction, ByRef FinancialYearId As Integer)
        Insert(b_financialyear, transaction, String.Empty, FinancialYearId)
    End Sub

    Public Shared Sub Insert(ByVal b_financialyear As b_FinancialYear, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim FinancialYearId As Integer = Nothing
        Insert(b_financialyear, transaction, connectionStringName, FinancialYearId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  insert</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <remarks>A valid transaction object is expected as the transaction argument</remarks>
    Public Shared Sub Insert(ByVal b_financialyear As b_FinancialYear, ByVal transaction As DbTransaction)
        Dim FinancialYearId As Integer = Nothing
        Insert(b_financialyear, transaction, String.Empty, FinancialYearId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  insert</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">The connection string name</param>
    ''' <param name="FinancialYearId">The primary key value of the record that was inserted</param>
    ''' <remarks>A valid transaction object is expected as the transaction argument</remarks>
    Public Shared Sub Insert(ByVal b_financialyear As b_FinancialYear, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef FinancialYearId As Integer)

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim value As Object
        Dim strSql As StringBuilder = New StringBuilder

        strSql.Append("insert into b_FinancialYear(")
        strSql.Append("[StartDate], [EndDate], [FinancialYearName], [CashBookStartDate], [YearCompletionFlag], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [YearClosingActivityDate], [YearClosingActivityDone]")
        strSql.Append(") values( ")
        strSql.AppendFormat("{0}", db.BuildParameterName("StartDate"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("EndDate"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("FinancialYearName"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("CashBookStartDate"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("YearCompletionFlag"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("YearClosingActivityDate"))
        strSql.AppendFormat(", {0}", db.BuildParameterName("YearClosingActivityDone"))

        strSql.Append(")")

        strSql.Append(" select scope_identity()")
        sqlCommand = db.GetSqlStringCommand(strSql.ToString())

        If b_financialyear.StartDate Is Nothing OrElse b_financialyear.StartDate.Value = DateTime.MinValue Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.StartDate
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("StartDate"), DbType.DateTime, value)
        If b_financialyear.EndDate Is Nothing OrElse b_financialyear.EndDate.Value = DateTime.MinValue Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.EndDate
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("EndDate"), DbType.DateTime, value)
        If b_financialyear.FinancialYearName Is Nothing Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.FinancialYearName
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("FinancialYearName"), DbType.String, value)
        If b_financialyear.CashBookStartDate Is Nothing OrElse b_financialyear.CashBookStartDate.Value = DateTime.MinValue Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.CashBookStartDate
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CashBookStartDate"), DbType.DateTime, value)
        If b_financialyear.YearCompletionFlag Is Nothing Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.YearCompletionFlag
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("YearCompletionFlag"), DbType.Boolean, value)
        If b_financialyear.OrgElementId Is Nothing Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.OrgElementId
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, value)
        If b_financialyear.CreatedBy Is Nothing Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.CreatedBy
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
        If b_financialyear.CreatedOn Is Nothing OrElse b_financialyear.CreatedOn.Value = DateTime.MinValue Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.CreatedOn
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
        If b_financialyear.LastModifiedBy Is Nothing Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.LastModifiedBy
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
        If b_financialyear.LastModifiedOn Is Nothing OrElse b_financialyear.LastModifiedOn.Value = DateTime.MinValue Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.LastModifiedOn
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
        If b_financialyear.YearClosingActivityDate Is Nothing OrElse b_financialyear.YearClosingActivityDate.Value = DateTime.MinValue Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.YearClosingActivityDate
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("YearClosingActivityDate"), DbType.DateTime, value)
        If b_financialyear.YearClosingActivityDone Is Nothing Then
            value = System.DBNull.Value
        Else
            value = b_financialyear.YearClosingActivityDone
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("YearClosingActivityDone"), DbType.Boolean, value)

        Try
            If transaction Is Nothing Then
                FinancialYearId = CType(db.ExecuteScalar(sqlCommand), Integer)
            Else
                FinancialYearId = CType(db.ExecuteScalar(sqlCommand, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not sqlCommand.Connection Is Nothing) Then
                    If sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub
#End Region

#Region " Update Methods "

    ''' <summary>
    ''' Updates a record in the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  update</param>
    Public Shared Function Update(ByVal b_financialyear As b_FinancialYear) As Integer
        Return Update(b_financialyear, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  update</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <remarks>A valid transaction object is expected as the transaction argument</remarks>
    Public Shared Function Update(ByVal b_financialyear As b_FinancialYear, ByVal transaction As DbTransaction) As Integer
        Return Update(b_financialyear, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  update</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">The connection string name</param>
    ''' <remarks>A valid transaction object is expected as the transaction argument</remarks>
    Public Shared Function Update(ByVal b_financialyear As b_FinancialYear, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_financialyear, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  update</param>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <remarks>This method checks for concurrency</remarks>
    Public Shared Function Update(ByVal b_financialyear As b_FinancialYear, ByVal criteria As String) As Integer
        Return Update(b_financialyear, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  update</param>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="connectionStringName">The connection string name</param>
    ''' <remarks>This method checks for concurrency</remarks>
    Public Shared Function Update(ByVal b_financialyear As b_FinancialYear, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_financialyear, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  update</param>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <remarks>This method checks for concurrency and expects a transaction object in the parameter list</remarks>
    Public Shared Function Update(ByVal b_financialyear As b_FinancialYear, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_financialyear, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the b_FinancialYear table.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to  update</param>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">The connection string name</param>
    ''' <remarks>This method checks for concurrency and expects a transaction object in the parameter list</remarks>
    Public Shared Function Update(ByVal b_financialyear As b_FinancialYear, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand
        Dim strSql As StringBuilder = New StringBuilder
        If b_financialyear.StartDate IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("StartDate = {0}", db.BuildParameterName("StartDate"))
        End If
        If b_financialyear.EndDate IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("EndDate = {0}", db.BuildParameterName("EndDate"))
        End If
        If b_financialyear.FinancialYearName IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("FinancialYearName = {0}", db.BuildParameterName("FinancialYearName"))
        End If
        If b_financialyear.CashBookStartDate IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("CashBookStartDate = {0}", db.BuildParameterName("CashBookStartDate"))
        End If
        If b_financialyear.YearCompletionFlag IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("YearCompletionFlag = {0}", db.BuildParameterName("YearCompletionFlag"))
        End If
        If b_financialyear.OrgElementId IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If b_financialyear.CreatedBy IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If b_financialyear.CreatedOn IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If b_financialyear.LastModifiedBy IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If b_financialyear.LastModifiedOn IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If b_financialyear.YearClosingActivityDate IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("YearClosingActivityDate = {0}", db.BuildParameterName("YearClosingActivityDate"))
        End If
        If b_financialyear.YearClosingActivityDone IsNot Nothing Then
            If (Not String.IsNullOrEmpty(strSql.ToString())) Then
                strSql.Append(", ")
            End If
            strSql.AppendFormat("YearClosingActivityDone = {0}", db.BuildParameterName("YearClosingActivityDone"))
        End If

        If strSql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat("  where  FinancialYearId = {0}", db.BuildParameterName("FinancialYearId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
        End If
        strSql.Insert(0, "update b_FinancialYear set ")
        sqlCommand = db.GetSqlStringCommand(strSql.ToString)
        If b_financialyear.StartDate IsNot Nothing Then
            If b_financialyear.StartDate.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("StartDate"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("StartDate"), DbType.DateTime, b_financialyear.StartDate)
            End If
        End If
        If b_financialyear.EndDate IsNot Nothing Then
            If b_financialyear.EndDate.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("EndDate"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("EndDate"), DbType.DateTime, b_financialyear.EndDate)
            End If
        End If
        If b_financialyear.FinancialYearName IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("FinancialYearName"), DbType.String, b_financialyear.FinancialYearName)
        End If
        If b_financialyear.CashBookStartDate IsNot Nothing Then
            If b_financialyear.CashBookStartDate.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CashBookStartDate"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CashBookStartDate"), DbType.DateTime, b_financialyear.CashBookStartDate)
            End If
        End If
        If b_financialyear.YearCompletionFlag IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("YearCompletionFlag"), DbType.Boolean, b_financialyear.YearCompletionFlag)
        End If
        If b_financialyear.OrgElementId IsNot Nothing Then
            If b_financialyear.OrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, b_financialyear.OrgElementId)
            End If
        End If
        If b_financialyear.CreatedBy IsNot Nothing Then
            If b_financialyear.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_financialyear.CreatedBy)
            End If
        End If
        If b_financialyear.CreatedOn IsNot Nothing Then
            If b_financialyear.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_financialyear.CreatedOn)
            End If
        End If
        If b_financialyear.LastModifiedBy IsNot Nothing Then
            If b_financialyear.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_financialyear.LastModifiedBy)
            End If
        End If
        If b_financialyear.LastModifiedOn IsNot Nothing Then
            If b_financialyear.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_financialyear.LastModifiedOn)
            End If
        End If
        If b_financialyear.YearClosingActivityDate IsNot Nothing Then
            If b_financialyear.YearClosingActivityDate.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("YearClosingActivityDate"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("YearClosingActivityDate"), DbType.DateTime, b_financialyear.YearClosingActivityDate)
            End If
        End If
        If b_financialyear.YearClosingActivityDone IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("YearClosingActivityDone"), DbType.Boolean, b_financialyear.YearClosingActivityDone)
        End If
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, b_financialyear.FinancialYearId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not sqlCommand.Connection Is Nothing) Then
                    If sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Delete Methods "

    ''' <summary>
    ''' Deletes a record from the b_FinancialYear table by a composite primary key.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to delete</param>
    ''' <returns>Number of records deleted</returns>
    Public Shared Function Delete(ByVal b_financialyear As b_FinancialYear) As Integer
        Return Delete(b_financialyear, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the b_FinancialYear table by a composite primary key.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to delete</param>
    ''' <returns>Number of records deleted</returns>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <remarks>A valid transaction object is expected as the transaction argument</remarks>
    Public Shared Function Delete(ByVal b_financialyear As b_FinancialYear, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_financialyear, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the b_FinancialYear table by a composite primary key.
    ''' </summary>
    ''' <param name="b_financialyear">b_FinancialYear object to delete</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">The connection string name</param>
    ''' <returns>Number of records deleted</returns>
    ''' <remarks>A valid transaction object is expected as the transaction argument</remarks>
    Public Shared Function Delete(ByVal b_financialyear As b_FinancialYear, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_financialyear, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a record from the b_FinancialYear table by a composite primary key.
    ''' </summary>
    ''' <returns>Number of records deleted</returns>
    ''' <param name="criteria">Additional criteria.</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the b_FinancialYear table by a composite primary key.
    ''' </summary>
    ''' <returns>Number of records deleted</returns>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="connectionStringName">The connection string name</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a record from the b_FinancialYear table by a composite primary key.
    ''' </summary>
    ''' <returns>Number of records deleted</returns>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <remarks>A valid transaction object is expected as the transaction argument</remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the b_FinancialYear table by a composite primary key.
    ''' </summary>
    ''' <returns>Number of records deleted</returns>
    ''' <param name="b_financialyear">b_FinancialYear object to delete</param>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">The connection string name</param>
    ''' <remarks>A valid transaction object is expected as the transaction argument</remarks>
    Public Shared Function Delete(ByVal b_financialyear As b_FinancialYear, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand
        Dim strSql As StringBuilder = New StringBuilder
        strSql.AppendFormat("delete from b_FinancialYear")
        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat(" where FinancialYearId =  {0}", db.BuildParameterName("FinancialYearId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
        End If
        sqlCommand = db.GetSqlStringCommand(strSql.ToString)
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, b_financialyear.FinancialYearId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not sqlCommand.Connection Is Nothing) Then
                    If sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Get Methods "

    ''' <summary>
    ''' Retrieves records from the b_FinancialYear table
    ''' </summary>
    ''' <returns>List of b_FinancialYear objects</returns>
    ''' <param name="criteria">Additional criteria to the select query.</param>
    ''' <param name="connectionStringName">The connection string name</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_FinancialYear)
        Dim retValue As Object
        Dim sqlQuery As String = "select * from b_FinancialYear"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery += " where " + criteria
        End If
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
            retValue = BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (Not dataReader Is Nothing) Then
                If (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End If
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Retrieves all records from the b_FinancialYear table
    ''' </summary>
    ''' <returns>List of b_FinancialYear objects</returns>
    Public Shared Function Retrieve() As List(Of b_FinancialYear)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves records from the b_FinancialYear table
    ''' </summary>
    ''' <returns>List of b_FinancialYear objects</returns>
    ''' <param name="criteria">Additional criteria to the select query.</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_FinancialYear)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a single record from the b_FinancialYear table
    ''' </summary>
    ''' <returns>Returns the single b_FinancialYear object</returns>
    ''' <param name="connectionStringName">The connection string name</param>
    Public Shared Function RetrieveByKey(ByVal financialyearid As Integer, ByVal connectionStringName As String) As b_FinancialYear
        Dim col As List(Of b_FinancialYear) = Retrieve(String.Format("FinancialYearId = {0}", financialyearid), connectionStringName)
        If col.Count = 0 Then
            Return Nothing
        End If
        Return col(0)
    End Function

    ''' <summary>
    ''' Retrieves a single record from the b_FinancialYear table
    ''' </summary>
    ''' <returns>Returns the single b_FinancialYear object</returns>
    Public Shared Function RetrieveByKey(ByVal financialyearid As Integer) As b_FinancialYear
        Return RetrieveByKey(financialyearid, String.Empty)
    End Function

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_FinancialYear)
        Dim col As List(Of b_FinancialYear) = New List(Of b_FinancialYear)
        Dim b_financialyear As b_FinancialYear
        Do While dataReader.Read()
            b_financialyear = New b_FinancialYear
            If Not IsDbNull(dataReader("FinancialYearId")) Then
                b_financialyear.FinancialYearId = CType(dataReader("FinancialYearId"), Integer)
            End If
            If Not IsDbNull(dataReader("StartDate")) Then
                b_financialyear.StartDate = CType(dataReader("StartDate"), DateTime)
            End If
            If Not IsDbNull(dataReader("EndDate")) Then
                b_financialyear.EndDate = CType(dataReader("EndDate"), DateTime)
            End If
            If Not IsDbNull(dataReader("FinancialYearName")) Then
                b_financialyear.FinancialYearName = CType(dataReader("FinancialYearName"), String)
            End If

            If Not IsDbNull(dataReader("CashBookStartDate")) Then
                b_financialyear.CashBookStartDate = CType(dataReader("CashBookStartDate"), DateTime)
            End If
            If Not IsDbNull(dataReader("YearCompletionFlag")) Then
                b_financialyear.YearCompletionFlag = CType(dataReader("YearCompletionFlag"), Boolean)
            End If
            If Not IsDbNull(dataReader("OrgElementId")) Then
                b_financialyear.OrgElementId = CType(dataReader("OrgElementId"), Integer)
            End If
            If Not IsDbNull(dataReader("CreatedBy")) Then
                b_financialyear.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDbNull(dataReader("CreatedOn")) Then
                b_financialyear.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDbNull(dataReader("LastModifiedBy")) Then
                b_financialyear.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDbNull(dataReader("LastModifiedOn")) Then
                b_financialyear.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            If Not IsDbNull(dataReader("YearClosingActivityDate")) Then
                b_financialyear.YearClosingActivityDate = CType(dataReader("YearClosingActivityDate"), DateTime)
            End If
            If Not IsDbNull(dataReader("YearClosingActivityDone")) Then
                b_financialyear.YearClosingActivityDone = CType(dataReader("YearClosingActivityDone"), Boolean)
            End If
            col.Add(b_financialyear)
        Loop
        Return col
    End Function

    ' <summary>
    ' Builds a List of b_FinancialYear objects 
    ' </summary>
    ' <returns>List of b_FinancialYear objects </returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_FinancialYear)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim b_financialyearList As New List(Of b_FinancialYear)
        Dim b_financialyear As New b_FinancialYear
        Dim row As DataRow
        Dim propertyInfoList As PropertyInfo() = b_financialyear.GetType().GetProperties()

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim propertyInfo As PropertyInfo
            row = dt.Rows(i)
            b_financialyear = New b_FinancialYear
            For Each propertyInfo In propertyInfoList
                If (row(propertyInfo.Name) Is DBNull.Value) Then
                    propertyInfo.SetValue(b_financialyear, Nothing, Nothing)
                Else
                    propertyInfo.SetValue(b_financialyear, row(propertyInfo.Name), Nothing)
                End If
            Next
            b_financialyearList.Add(b_financialyear)
        Next
        b_financialyear = Nothing
        propertyInfoList = Nothing
        Return b_financialyearList
    End Function

    ''' <summary>
    ''' Builds a datatable from list of b_FinancialYear objects
    ''' </summary>
    ''' <returns>Datatable</returns>
    Public Shared Function ToDataTable(ByVal b_financialyearList As List(Of b_FinancialYear)) As DataTable
        If (b_financialyearList.Count = 0) Then
            Return Nothing
        End If
        Dim properties As PropertyInfo() = b_financialyearList(0).GetType().GetProperties()
        Dim b_financialyear As b_FinancialYear
        Dim table As New DataTable
        Dim row As DataRow
        For Each propertyInfo As PropertyInfo In properties
            If (propertyInfo.PropertyType.IsGenericType) Then
                table.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
        Next
        Dim i As Integer = 0
        While i < b_financialyearList.Count
            b_financialyear = b_financialyearList(i)
            row = table.NewRow
            For Each propertyInfo As PropertyInfo In properties
                If (propertyInfo.GetValue(b_financialyear, Nothing) Is Nothing) Then
                    row(propertyInfo.Name) = DBNull.Value
                Else
                    row(propertyInfo.Name) = propertyInfo.GetValue(b_financialyear, Nothing)
                End If
            Next
            table.Rows.Add(row)
            i = i + 1
        End While
        row = Nothing
        properties = Nothing
        Return table
    End Function
#End Region

    End Class

#End Region

End Namespace

#End Region
