#Region " Namespace Reffrences "
Imports System
Imports System.Data
Imports System.Reflection
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.BASE



Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region
Namespace DataAccessLayer


#Region " Ad_rbi_Statement_Dalc "

#Region " Class Definition "
    ''' <summary>
    ''' This  class is used to provide a wrapper of the table 'rbi_Statement4' as row level opearations to the client methods.
    ''' </summary>
    Public Class rbi_Statement4Dalc
#End Region

#Region " Method Insert "
#Region " 1 Default "
        ''' <summary>
        ''' This method uses primary Database for inserting values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be inserted in the table 'rbi_Statement4'.</param>
        Public Overloads Shared Sub Insert(ByVal rbi_statement4 As Model.rbi_Statement4)
            Dim StatementId As Integer = 0
            Insert(rbi_statement4, Nothing, String.Empty, StatementId)
        End Sub
#End Region

#Region " 2 With Connection String "
        ''' <summary>
        ''' This method uses the connectionStringName as Database for inserting values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be inserted in the table 'rbi_Statement4'.</param>
        ''' <param name="connectionStringName">Name of the connection string to be picked from configuration.</param>
        Public Overloads Shared Sub Insert(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal connectionStringName As String)
            Dim StatementId As Integer = 0
            Insert(rbi_statement4, Nothing, connectionStringName, StatementId)
        End Sub
#End Region

#Region " 3 By Ref "
        ''' <summary>
        ''' This method uses primary Database for inserting values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be inserted in the table 'rbi_Statement4'.</param>
        ''' <param name="StatementId">returns the newly generated value of the Auto Increment field <c>StatementId</c></param>
        Public Overloads Shared Sub Insert(ByVal rbi_statement4 As Model.rbi_Statement4, ByRef StatementId As Integer)
            Insert(rbi_statement4, Nothing, String.Empty, StatementId)
        End Sub
#End Region

#Region " 4 Complete Insert "
        ''' <summary>
        ''' This method uses the connectionStringName as Database for inserting values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be inserted in the table 'rbi_Statement4'.</param>
        ''' <param name="connectionStringName">Name of the connection string to be picked from configuration.</param>
        ''' <param name="StatementId">returns the newly generated value of the Auto Increment field <c>StatementId</c></param>
        Public Overloads Shared Sub Insert(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal connectionStringName As String, ByRef StatementId As Integer)
            Insert(rbi_statement4, Nothing, connectionStringName, StatementId)
        End Sub
#End Region

#Region " 5 With Transaction And Ref "
        ''' <summary>
        ''' This method uses primary Database for inserting values in the table 'rbi_Statement4' in transactional manner.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be inserted in the table 'rbi_Statement4'.</param>
        ''' <param name="transaction">Transaction inside whose scope the method needs to be invoked</param>
        ''' <param name="StatementId">returns the newly generated primary key value of the table</param>
        Public Overloads Shared Sub Insert(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal transaction As DbTransaction, ByRef StatementId As Integer)
            Insert(rbi_statement4, transaction, String.Empty, StatementId)
        End Sub
#End Region

#Region " 6 With Transaction "
        ''' <summary>
        ''' This method uses the connectionStringName as Database for inserting values in the table 'rbi_Statement4' in transactional manner.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be inserted in the table 'rbi_Statement4'.</param>
        ''' <param name="transaction">Transaction inside whose scope the method needs to be invoked</param>
        ''' <param name="connectionStringName">Name of the connection string to be picked from configuration.</param>
        Public Overloads Shared Sub Insert(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim StatementId As Integer = 0
            Insert(rbi_statement4, transaction, connectionStringName, StatementId)
        End Sub
#End Region

#Region " 7 With Transaction "
        ''' <summary>
        ''' This method uses primary Database for inserting values in the table 'rbi_Statement4' in transactional manner.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be inserted in the table 'rbi_Statement4'.</param>
        ''' <param name="transaction">Transaction inside whose scope the method needs to be invoked</param>
        Public Overloads Shared Sub Insert(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal transaction As DbTransaction)
            Dim StatementId As Integer = 0
            Insert(rbi_statement4, transaction, String.Empty, StatementId)
        End Sub
#End Region

#Region " 8 Base Insert "
        ''' <summary>
        ''' This method inserts a record into the table 'rbi_Statement4' .
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StatementId As Integer)

            Dim db As Database
            ' Database object created on the basis of a connection string name specified. 
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim dbcolValue As Object

            Dim sqlCmd As New StringBuilder()

            sqlCmd.Append("insert into rbi_Statement4(")
            sqlCmd.Append("[BlockNo], [Caption], [ParentStatementId], [SequenceNo], [IsBold], [IsFormula], [ParamValue]")
            sqlCmd.Append(") values( ")


            sqlCmd.AppendFormat("{0}", db.BuildParameterName("BlockNo"))
            sqlCmd.AppendFormat(",{0}", db.BuildParameterName("Caption"))
            sqlCmd.AppendFormat(",{0}", db.BuildParameterName("ParentStatementId"))
            sqlCmd.AppendFormat(",{0}", db.BuildParameterName("SequenceNo"))
            sqlCmd.AppendFormat(",{0}", db.BuildParameterName("IsBold"))
            sqlCmd.AppendFormat(",{0}", db.BuildParameterName("IsFormula"))
            sqlCmd.AppendFormat(",{0}", db.BuildParameterName("ParamValue"))

            sqlCmd.Append(")")

            sqlCmd.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCmd.ToString())

            If rbi_statement4.BlockNo IsNot Nothing Then
                dbcolValue = rbi_statement4.BlockNo
            Else
                dbcolValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BlockNo"), DbType.Int32, dbcolValue)

            If rbi_statement4.Caption IsNot Nothing Then
                dbcolValue = rbi_statement4.Caption
            Else
                dbcolValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, dbcolValue)

            If rbi_statement4.ParentStatementId IsNot Nothing Then
                dbcolValue = rbi_statement4.ParentStatementId
            Else
                dbcolValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ParentStatementId"), DbType.Int32, dbcolValue)

            If rbi_statement4.SequenceNo IsNot Nothing Then
                dbcolValue = rbi_statement4.SequenceNo
            Else
                dbcolValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, dbcolValue)

            If rbi_statement4.IsBold IsNot Nothing Then
                dbcolValue = rbi_statement4.IsBold
            Else
                dbcolValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, dbcolValue)

            If rbi_statement4.IsFormula IsNot Nothing Then
                dbcolValue = rbi_statement4.IsFormula
            Else
                dbcolValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsFormula"), DbType.Int32, dbcolValue)

            If rbi_statement4.ParamValue IsNot Nothing Then
                dbcolValue = rbi_statement4.ParamValue
            Else
                dbcolValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ParamValue"), DbType.String, dbcolValue)


            Try
                If transaction Is Nothing Then
                    StatementId = db.ExecuteScalar(dbCommand)
                Else
                    StatementId = db.ExecuteScalar(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    'close the connection only if this method is not participating in a transaction       
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region

#End Region

#Region " Method Update "
#Region " 1 Default "
        ''' <summary>
        ''' This method uses primary Database for updating values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be updated in the table 'rbi_Statement4'.</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Update(ByVal rbi_statement4 As Model.rbi_Statement4) As Integer
            Dim rowsAffected As Integer = Update(rbi_statement4, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function
#End Region

#Region " 2 With Transaction "
        ''' <summary>
        ''' This method uses primary Database for updating values in the table 'rbi_Statement4' in transactional manner.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be updated in the table 'rbi_Statement4'.</param>
        ''' <param name="transaction">Transaction inside whose scope the method needs to be invoked</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Update(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Update(rbi_statement4, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function
#End Region

#Region " 3 With Transaction "
        ''' <summary>
        ''' This method uses the connectionStringName as Database for updating values in the table 'rbi_Statement4' in transactional manner.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be updated in the table 'rbi_Statement4'.</param>
        ''' <param name="transaction">Transaction inside whose scope the method needs to be invoked</param>
        ''' <param name="connectionStringName">Name of the connection string to be picked from configuration.</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Update(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(rbi_statement4, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function
#End Region

#Region " 4 "
        ''' <summary>
        ''' This method uses primary Database for updating values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be updated in the table 'rbi_Statement4'.</param>
        ''' <param name="criteria">Any string which can be appended after Where e.g. 'Id=1 and Name='xyz''</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Update(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal criteria As String) As Integer
            Dim rowsAffected As Integer = Update(rbi_statement4, criteria, Nothing, String.Empty)
            Return (rowsAffected)
        End Function
#End Region

#Region " 5 "
        ''' <summary>
        ''' This method uses the connectionStringName as Database for updating values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be updated in the table 'rbi_Statement4'.</param>
        ''' <param name="criteria">Any string which can be appended after Where e.g. 'Id=1 and Name='xyz''</param>
        ''' <param name="connectionStringName">Name of the connection string to be picked from configuration.</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Update(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(rbi_statement4, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function
#End Region

#Region " 6 "
        ''' <summary>
        ''' This method uses primary Database for updating values in the table 'rbi_Statement4' in transactional manner.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be updated in the table 'rbi_Statement4'.</param>
        ''' <param name="criteria">Any string which can be appended after Where e.g. 'Id=1 and Name='xyz''</param>
        ''' <param name="transaction">Transaction inside whose scope the method needs to be invoked</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Update(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Update(rbi_statement4, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function
#End Region

#Region " 7 Base Update "
        Public Overloads Shared Function Update(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            ' Database object created on the basis of a connection string name specified.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCmd As New StringBuilder()

            If rbi_statement4.BlockNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("BlockNo = {0}", db.BuildParameterName("BlockNo"))
            End If

            If rbi_statement4.Caption IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
            End If

            If rbi_statement4.ParentStatementId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("ParentStatementId = {0}", db.BuildParameterName("ParentStatementId"))
            End If

            If rbi_statement4.SequenceNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
            End If

            If rbi_statement4.IsBold IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("IsBold = {0}", db.BuildParameterName("IsBold"))
            End If

            If rbi_statement4.IsFormula IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("IsFormula = {0}", db.BuildParameterName("IsFormula"))
            End If

            If rbi_statement4.ParamValue IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("ParamValue = {0}", db.BuildParameterName("ParamValue"))
            End If

            If sqlCmd.Length = 0 Then
                Return 0
            End If

            'Appending the where clause to the update query
            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat("  where  StatementId = {0}", db.BuildParameterName("StatementId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If

            sqlCmd.Insert(0, "update rbi_Statement4 set ")
            dbCommand = db.GetSqlStringCommand(sqlCmd.ToString())

            If rbi_statement4.BlockNo IsNot Nothing Then
                If rbi_statement4.BlockNo.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BlockNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BlockNo"), DbType.Int32, rbi_statement4.BlockNo)
                End If
            End If


            If rbi_statement4.Caption IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, rbi_statement4.Caption)
            End If


            If rbi_statement4.ParentStatementId IsNot Nothing Then
                If rbi_statement4.ParentStatementId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentStatementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentStatementId"), DbType.Int32, rbi_statement4.ParentStatementId)
                End If
            End If


            If rbi_statement4.SequenceNo IsNot Nothing Then
                If rbi_statement4.SequenceNo.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, rbi_statement4.SequenceNo)
                End If
            End If


            If rbi_statement4.IsBold IsNot Nothing Then
                If rbi_statement4.IsBold.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IsBold"), DbType.Int32, rbi_statement4.IsBold)
                End If
            End If


            If rbi_statement4.IsFormula IsNot Nothing Then
                If rbi_statement4.IsFormula.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IsFormula"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IsFormula"), DbType.Int32, rbi_statement4.IsFormula)
                End If
            End If


            If rbi_statement4.ParamValue IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ParamValue"), DbType.String, rbi_statement4.ParamValue)
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StatementId"), DbType.Int32, rbi_statement4.StatementId)
            End If
            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    'close the connection only if this method is not participating in a transaction
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return rowsAffected
        End Function
#End Region

#End Region

#Region " Method Delete "

#Region " 1 Default "
        ''' <summary>
        ''' This method uses primary Database for deleting values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object who's values need to be deleted.</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Delete(ByVal rbi_statement4 As Model.rbi_Statement4) As Integer
            Dim rowsAffected As Integer = Delete(rbi_statement4, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function
#End Region

#Region " 2 With Transaction "
        ''' <summary>
        ''' This method uses primary Database for deleting values in the table 'rbi_Statement4' in transactional manner.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object whose <c>StatementId</c> identifies the record to be deleted from the table 'rbi_Statement4'.</param>
        ''' <param name="transaction">Transaction inside whose scope the method needs to be invoked</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Delete(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Delete(rbi_statement4, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function
#End Region

#Region " 3 With Transaction "
        ''' <summary>
        ''' This method uses the connectionStringName as Database for deleting values in the table 'rbi_Statement4' in transactional manner.
        ''' </summary>
        ''' <param name="rbi_statement4"><c>rbi_Statement4</c> object whose <c>StatementId</c> identifies the record to be deleted from the table 'rbi_Statement4'.</param>
        ''' <param name="transaction">Transaction inside whose scope the method needs to be invoked</param>
        ''' <param name="connectionStringName">Name of the connection string to be picked from configuration.</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Delete(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Delete(rbi_statement4, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function
#End Region

#Region " 4 "
        ''' <summary>
        ''' This method uses primary Database for deleting values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="criteria">Any string which can be appended after Where e.g. 'Id=1 and Name='xyz''</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function
#End Region

#Region " 5 "
        ''' <summary>
        ''' This method uses the connectionStringName as Database for deleting values in the table 'rbi_Statement4'.
        ''' </summary>
        ''' <param name="criteria">Any string which can be appended after Where e.g. 'Id=1 and Name='xyz''</param>
        ''' <param name="connectionStringName">Name of the connection string to be picked from configuration.</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function
#End Region

#Region " 6 "
        ''' <summary>
        ''' This method uses primary database for deleting values in the table 'rbi_Statement4' in transactional manner.
        ''' </summary>
        ''' <param name="criteria">Any string which can be appended after Where e.g. 'Id=1 and Name='xyz''</param>
        ''' <param name="transaction">Transaction inside whose scope the method needs to be invoked</param>
        ''' <returns>Number of rows effected</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function
#End Region

#Region " 7 Base Delete "
        Public Overloads Shared Function Delete(ByVal rbi_statement4 As Model.rbi_Statement4, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            ' Database object created on the basis of a connection string name specified.

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCmd As New StringBuilder()

            sqlCmd.AppendFormat("delete from rbi_Statement4")
            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat(" where StatementId =  {0}", db.BuildParameterName("StatementId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCmd.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StatementId"), DbType.Int32, rbi_statement4.StatementId)
            End If

            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    'close the connection only if this method is not participating in a transaction
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return rowsAffected
        End Function
#End Region

#End Region

#Region " Method Retrieve "

        ''' <summary>
        ''' This method retrieves values from the table 'rbi_Statement4' matching the given criteria.
        ''' </summary>
        ''' <param name="criteria">Any string which can be appended after Where clause e.g. 'Id=1 and Name='xyz''</param>
        ''' <param name="connectionStringName">Name of the connection string to be picked from configuration.</param>
        ''' <returns>List of <c>rbi_Statement4</c> objects</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.rbi_Statement4)
            Dim sqlCmd As String = "select * from rbi_Statement4"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCmd += " where " + criteria
            End If
            Dim db As Database
            ' Database object created on the basis of a connection string name specified.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, sqlCmd)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method retrieves all values from the table 'rbi_Statement4'.
        ''' </summary>
        ''' <returns>List of <c>rbi_Statement4</c> objects</returns>
        Public Overloads Shared Function Retrieve() As List(Of Model.rbi_Statement4)
            Dim rbi_statement4List As List(Of Model.rbi_Statement4) = Retrieve(String.Empty, String.Empty)
            Return rbi_statement4List
        End Function

        ''' <summary>
        ''' This method retrieves values from the table 'rbi_Statement4' matching the given criteria.
        ''' </summary>
        ''' <param name="criteria">Any string which can be appended after Where clause e.g. 'Id=1 and Name='xyz''</param>
        ''' <returns>List of <c>rbi_Statement4</c> objects</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Model.rbi_Statement4)
            Dim rbi_statement4List As List(Of Model.rbi_Statement4) = Retrieve(criteria, String.Empty)
            Return rbi_statement4List
        End Function

        Public Overloads Shared Function RetrieveByKey(ByVal statementid As Integer, ByVal connectionStringName As String) As Model.rbi_Statement4
            Dim rbi_statement4List As List(Of Model.rbi_Statement4) = Retrieve(String.Format("StatementId = {0}", statementid), connectionStringName)
            If rbi_statement4List.Count = 0 Then
                Return Nothing
            End If
            Return rbi_statement4List.Item(0)
        End Function

        Public Overloads Shared Function RetrieveByKey(ByVal statementid As Integer) As Model.rbi_Statement4
            Dim retVal As Model.rbi_Statement4 = RetrieveByKey(statementid, String.Empty)
            Return retVal
        End Function

#End Region


#Region " Method BuildList "

        ''' <summary>
        ''' Function which takes the Data Reader object and typecast it into the Entity Collection.
        ''' </summary>
        ''' <param name="dataReader">Datareader containing the records from the database.</param>
        ''' <returns>List of <c>rbi_Statement4</c> objects</returns>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Model.rbi_Statement4)
            Dim rbi_statement4List As New List(Of Model.rbi_Statement4)
            Dim rbi_statement4 As Model.rbi_Statement4
            While dataReader.Read()
                rbi_statement4 = New Model.rbi_Statement4()
                If Not IsDBNull(dataReader("StatementId")) Then rbi_statement4.StatementId = dataReader("StatementId")
                If Not IsDBNull(dataReader("BlockNo")) Then rbi_statement4.BlockNo = dataReader("BlockNo")
                If Not IsDBNull(dataReader("Caption")) Then rbi_statement4.Caption = dataReader("Caption")
                If Not IsDBNull(dataReader("ParentStatementId")) Then rbi_statement4.ParentStatementId = dataReader("ParentStatementId")
                If Not IsDBNull(dataReader("SequenceNo")) Then rbi_statement4.SequenceNo = dataReader("SequenceNo")
                If Not IsDBNull(dataReader("IsBold")) Then rbi_statement4.IsBold = dataReader("IsBold")
                If Not IsDBNull(dataReader("IsFormula")) Then rbi_statement4.IsFormula = dataReader("IsFormula")
                If Not IsDBNull(dataReader("ParamValue")) Then rbi_statement4.ParamValue = dataReader("ParamValue")
                rbi_statement4List.Add(rbi_statement4)
            End While
            Return rbi_statement4List
        End Function


#End Region

#Region "Helper Methods"

        ''' <summary>
        ''' Function to convert Datatable into list of entity model class objects.
        ''' </summary>
        ''' <param name="dt">Datatable to be converted into list of objects</param>
        ''' <returns>LIst of objects of model class</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.rbi_Statement4)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim TList As New List(Of Model.rbi_Statement4)
            Dim row As DataRow

            Dim rbi_statement4 As New Model.rbi_Statement4()
            Dim refPropertyInfo() As PropertyInfo = rbi_statement4.[GetType]().GetProperties()
            For Each row In dt.Rows
                rbi_statement4 = New Model.rbi_Statement4()
                For Each refProperty As PropertyInfo In refPropertyInfo
                    If row(refProperty.Name) Is DBNull.Value Then
                        refProperty.SetValue(rbi_statement4, Nothing, Nothing)

                    Else
                        refProperty.SetValue(rbi_statement4, row(refProperty.Name), Nothing)

                    End If
                Next
                TList.Add(rbi_statement4)
            Next
            rbi_statement4 = Nothing
            refPropertyInfo = Nothing
            Return TList
        End Function

        ''' <summary>
        ''' Function to convert list of model class objects to datatable.
        ''' </summary>
        ''' <param name="rbi_statement4List">List of objects to be converted to datatable</param>
        ''' <returns>Datatable</returns>
        Public Shared Function ToDataTable(ByVal rbi_statement4List As List(Of Model.rbi_Statement4)) As DataTable
            If rbi_statement4List.Count = 0 Then
                Return Nothing
            End If
            Dim properties() As PropertyInfo = rbi_statement4List(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim i As Integer = 0
            While i < properties.Length
                Dim [property] As PropertyInfo = properties(i)
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i += 1
            End While
            Dim rbi_statement4 As Model.rbi_Statement4
            Dim row As DataRow
            i = 0
            While i < rbi_statement4List.Count
                rbi_statement4 = rbi_statement4List(i)
                row = dt.NewRow()
                For Each [property] As PropertyInfo In properties
                    If [property].GetValue(rbi_statement4, Nothing) Is Nothing Then
                        row([property].Name) = DBNull.Value
                    Else
                        row([property].Name) = [property].GetValue(rbi_statement4, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
                i += 1
            End While
            row = Nothing
            properties = Nothing
            Return dt
        End Function

#End Region

    End Class
#End Region


End Namespace


Namespace Model


#Region " rbi_Statement5 Entity "
    Public Class rbi_Statement5
        Inherits AdEntity

#Region " Member Variables "

        Private _StatementId As System.Nullable(Of Int32)
        Private _BlockNo As System.Nullable(Of Int32)
        Private _Caption As String
        Private _ParentStatementId As System.Nullable(Of Int32)
        Private _SequenceNo As System.Nullable(Of Int32)
        Private _IsBold As System.Nullable(Of Int32)
        Private _IsFormula As System.Nullable(Of Int32)
        Private _ParamValue As String

#End Region

#Region " Constuctors "

        Public Sub New()

        End Sub

        Public Sub New(ByVal statementid As System.Nullable(Of Int32), ByVal blockno As System.Nullable(Of Int32), ByVal caption As String, ByVal parentstatementid As System.Nullable(Of Int32), ByVal sequenceno As System.Nullable(Of Int32), ByVal isbold As System.Nullable(Of Int32), ByVal isformula As System.Nullable(Of Int32), ByVal paramvalue As String)

            _StatementId = statementid
            _BlockNo = blockno
            _Caption = caption
            _ParentStatementId = parentstatementid
            _SequenceNo = sequenceno
            _IsBold = isbold
            _IsFormula = isformula
            _ParamValue = paramvalue
        End Sub

#End Region

#Region "Public Properties"

        Overridable Property StatementId() As System.Nullable(Of Int32)
            Get
                Return _StatementId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _StatementId = Value
            End Set
        End Property

        Overridable Property BlockNo() As System.Nullable(Of Int32)
            Get
                Return _BlockNo
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _BlockNo = Value
            End Set
        End Property

        Overridable Property Caption() As String
            Get
                Return _Caption
            End Get
            Set(ByVal Value As String)
                _Caption = Value
            End Set
        End Property

        Overridable Property ParentStatementId() As System.Nullable(Of Int32)
            Get
                Return _ParentStatementId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _ParentStatementId = Value
            End Set
        End Property

        Overridable Property SequenceNo() As System.Nullable(Of Int32)
            Get
                Return _SequenceNo
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _SequenceNo = Value
            End Set
        End Property

        Overridable Property IsBold() As System.Nullable(Of Int32)
            Get
                Return _IsBold
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _IsBold = Value
            End Set
        End Property

        Overridable Property IsFormula() As System.Nullable(Of Int32)
            Get
                Return _IsFormula
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _IsFormula = Value
            End Set
        End Property

        Overridable Property ParamValue() As String
            Get
                Return _ParamValue
            End Get
            Set(ByVal Value As String)
                _ParamValue = Value
            End Set
        End Property

#End Region

    End Class
#End Region

End Namespace
