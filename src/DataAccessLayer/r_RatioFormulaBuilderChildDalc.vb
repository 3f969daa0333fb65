Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection

Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer
Public Class r_RatioFormulaBuilderChildDalc

#Region "Insert Method"

    ''' <summary>
    ''' This inserts object of r_RatioFormulaBuilderChild into the database.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null.</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild)
        Dim dummyId As Integer = 0
        Insert(r_ratioformulabuilderchild, Nothing, String.Empty, dummyId)
    End Sub

    ''' <summary>
    ''' This inserts object of r_RatioFormulaBuilderChild into the database.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null.</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal connectionStringName As String)
        Dim dummyId As Integer = 0
        Insert(r_ratioformulabuilderchild, Nothing, connectionStringName, dummyId)
    End Sub

    ''' <summary>
    ''' This inserts object of r_RatioFormulaBuilderChild into the database.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null.</param>
    ''' <param name="RatioFormulaBuilderChildId">It is a return value from this function,
    ''' which comes by executing the insert command. If the command is not
    ''' returning any values then default value will be returned.</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByRef RatioFormulaBuilderChildId As Integer)
        Insert(r_ratioformulabuilderchild, Nothing, String.Empty, RatioFormulaBuilderChildId)
    End Sub

    Public Shared Sub Insert(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal connectionStringName As String, ByRef RatioFormulaBuilderChildId As Integer)
        Insert(r_ratioformulabuilderchild, Nothing, connectionStringName, RatioFormulaBuilderChildId)
    End Sub

    ''' <summary>
    ''' This inserts object of r_RatioFormulaBuilderChild into the database.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null.</param>
    ''' <param name="transaction">It should not be null.</param>
    ''' <param name="RatioFormulaBuilderChildId">It is a return value from this function,
    ''' which comes by executing the insert command. If the command is not
    ''' returning any values then the default value will be returned.</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal transaction As DbTransaction, ByRef RatioFormulaBuilderChildId As Integer)
        Insert(r_ratioformulabuilderchild, transaction, String.Empty, RatioFormulaBuilderChildId)
    End Sub

    ''' <summary>
    ''' This inserts object of r_RatioFormulaBuilderChild into the database.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null.</param>
    ''' <param name="transaction">It should not be null.</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim dummyId As Integer = 0
        Insert(r_ratioformulabuilderchild, transaction, connectionStringName, dummyId)
    End Sub

    Public Shared Sub Insert(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal transaction As DbTransaction)
        Dim dummyId As Integer = 0
        Insert(r_ratioformulabuilderchild, transaction, String.Empty, dummyId)
    End Sub

    ''' <summary>
    ''' This inserts object of r_RatioFormulaBuilderChild into the database.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null.</param>
    ''' <param name="transaction">It should not be null.</param>
    ''' <param name="RatioFormulaBuilderChildId">It is a return value from this function,
    ''' which comes by executing the insert command. If the command is not
    ''' returning any values then the default value will be returned.</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RatioFormulaBuilderChildId As Integer)

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim paramValue As Object

        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into r_RatioFormulaBuilderChild(")
        sqlCommand.Append("[RatioFormulaBuilderId], [OperatorId], [BTCodeId], [RatioFormulaId], [ConstantValue], [SeqNo]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("RatioFormulaBuilderId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OperatorId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BTCodeId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("RatioFormulaId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ConstantValue"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))

        sqlCommand.Append(")")
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If (r_ratioformulabuilderchild.RatioFormulaBuilderId.HasValue) Then
            paramValue = r_ratioformulabuilderchild.RatioFormulaBuilderId
        Else
            paramValue = System.DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, paramValue)

        If (r_ratioformulabuilderchild.OperatorId.HasValue) Then
            paramValue = r_ratioformulabuilderchild.OperatorId
        Else
            paramValue = System.DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("OperatorId"), DbType.Int32, paramValue)

        If (r_ratioformulabuilderchild.BTCodeId.HasValue) Then
            paramValue = r_ratioformulabuilderchild.BTCodeId
        Else
            paramValue = System.DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("BTCodeId"), DbType.Int32, paramValue)

        If (r_ratioformulabuilderchild.RatioFormulaId.HasValue) Then
            paramValue = r_ratioformulabuilderchild.RatioFormulaId
        Else
            paramValue = System.DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaId"), DbType.Int32, paramValue)

        If (r_ratioformulabuilderchild.ConstantValue.HasValue) Then
            paramValue = r_ratioformulabuilderchild.ConstantValue
        Else
            paramValue = System.DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, paramValue)

        If (r_ratioformulabuilderchild.SeqNo.HasValue) Then
            paramValue = r_ratioformulabuilderchild.SeqNo
        Else
            paramValue = System.DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, paramValue)

        Try
            If (transaction Is Nothing) Then
                RatioFormulaBuilderChildId = CInt(db.ExecuteScalar(dbCommand))
            Else
                RatioFormulaBuilderChildId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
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
    ''' updates the r_RatioFormulaBuilderChild object.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null. The RatioFormulaBuilderChildId should be valid.</param>
    ''' <returns>It returns the number of records updated in database.</returns>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild) As Integer
        Return Update(r_ratioformulabuilderchild, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' updates the r_RatioFormulaBuilderChild object.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null. The RatioFormulaBuilderChildId should be valid.</param>
    ''' <param name="transaction">It should not be null.</param>
    ''' <returns>It returns the number of records updated in database.</returns>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal transaction As DbTransaction) As Integer
        Return Update(r_ratioformulabuilderchild, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Update(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(r_ratioformulabuilderchild, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' updates the r_RatioFormulaBuilderChild object.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null. The RatioFormulaBuilderChildId should be valid.</param>
    ''' <param name="criteria">This parameter will contains the condition which need to be passed while
    ''' updating the record.</param>
    ''' <returns>It returns the number of records updated in database.</returns>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal criteria As String) As Integer
        Return Update(r_ratioformulabuilderchild, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(r_ratioformulabuilderchild, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' updates the r_RatioFormulaBuilderChild object.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null. The RatioFormulaBuilderChildId should be valid.</param>
    ''' <param name="criteria">This parameter will contains the condition which need to be passed while
    ''' updating the record.</param>
    ''' <param name="transaction">It should not be null.</param>
    ''' <returns>It returns the number of records updated in database.</returns>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(r_ratioformulabuilderchild, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' updates the r_RatioFormulaBuilderChild object.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null. The RatioFormulaBuilderChildId should be valid.</param>
    ''' <param name="criteria">This parameter will contains the condition which need to be passed while
    ''' updating the record.</param>
    ''' <param name="transaction">It should not be null.</param>
    ''' <returns>It returns the number of records updated in database.</returns>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder()
        If (r_ratioformulabuilderchild.RatioFormulaBuilderId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("RatioFormulaBuilderId = {0}", db.BuildParameterName("RatioFormulaBuilderId"))
        End If
        If (r_ratioformulabuilderchild.OperatorId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("OperatorId = {0}", db.BuildParameterName("OperatorId"))
        End If
        If (r_ratioformulabuilderchild.BTCodeId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BTCodeId = {0}", db.BuildParameterName("BTCodeId"))
        End If
        If (r_ratioformulabuilderchild.RatioFormulaId.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("RatioFormulaId = {0}", db.BuildParameterName("RatioFormulaId"))
        End If
        If (r_ratioformulabuilderchild.ConstantValue.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ConstantValue = {0}", db.BuildParameterName("ConstantValue"))
        End If
        If (r_ratioformulabuilderchild.SeqNo.HasValue) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
        End If

        If (sqlCommand.Length = 0) Then
            Return 0
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat("  where  RatioFormulaBuilderChildId = {0}", db.BuildParameterName("RatioFormulaBuilderChildId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update r_RatioFormulaBuilderChild set ")


        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


        If (r_ratioformulabuilderchild.RatioFormulaBuilderId.HasValue) Then
            If (r_ratioformulabuilderchild.RatioFormulaBuilderId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaBuilderId"), DbType.Int32, r_ratioformulabuilderchild.RatioFormulaBuilderId)
            End If
        End If
        If (r_ratioformulabuilderchild.OperatorId.HasValue) Then
            If (r_ratioformulabuilderchild.OperatorId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OperatorId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OperatorId"), DbType.Int32, r_ratioformulabuilderchild.OperatorId)
            End If
        End If
        If (r_ratioformulabuilderchild.BTCodeId.HasValue) Then
            If (r_ratioformulabuilderchild.BTCodeId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BTCodeId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BTCodeId"), DbType.Int32, r_ratioformulabuilderchild.BTCodeId)
            End If
        End If
        If (r_ratioformulabuilderchild.RatioFormulaId.HasValue) Then
            If (r_ratioformulabuilderchild.RatioFormulaId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaId"), DbType.Int32, r_ratioformulabuilderchild.RatioFormulaId)
            End If
        End If
        If (r_ratioformulabuilderchild.ConstantValue.HasValue) Then
            If (r_ratioformulabuilderchild.ConstantValue.Value = Decimal.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, r_ratioformulabuilderchild.ConstantValue)
            End If
        End If
        If (r_ratioformulabuilderchild.SeqNo.HasValue) Then
            If (r_ratioformulabuilderchild.SeqNo.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, r_ratioformulabuilderchild.SeqNo)
            End If
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaBuilderChildId"), DbType.Int32, r_ratioformulabuilderchild.RatioFormulaBuilderChildId)
        End If

        Dim rowsAffected As Integer
        Try
            If (transaction Is Nothing) Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not dbCommand.Connection Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return rowsAffected

    End Function


#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' deletes a record from the r_RatioFormulaBuilderChild object.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null. The RatioFormulaBuilderChildId should be valid.</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild) As Integer
        Return Delete(r_ratioformulabuilderchild, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' deletes a record from the r_RatioFormulaBuilderChild object.
    ''' </summary>
    ''' <param name="r_ratioformulabuilderchild">It should not be null. The RatioFormulaBuilderChildId should be valid.</param>
    ''' <param name="transaction">It should not be null.</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal transaction As DbTransaction) As Integer
        Return Delete(r_ratioformulabuilderchild, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(r_ratioformulabuilderchild, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' deletes a record from the r_RatioFormulaBuilderChild object.
    ''' It uses which criteria to perform delete operation as sent as parameter.
    ''' Criteria Cannot be null or blank.
    ''' </summary>
    ''' <param name="criteria">It should not be null or blank.</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' deletes a record from the r_RatioFormulaBuilderChild object.
    ''' It uses which criteria to perform delete operation as sent as parameter.
    ''' Criteria Cannot be null or blank.
    ''' </summary>
    ''' <param name="transaction">It should not be null.</param>
    ''' <param name="criteria">It should not be null or blank.</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' deletes a record from the r_RatioFormulaBuilderChild object.
    ''' It uses which criteria to perform delete operation as sent as parameter.
    ''' Criteria Cannot be null or blank.
    ''' </summary>
    ''' <param name="criteria">It should not be null or blank.</param>
    ''' <param name="transaction">It should not be null.</param>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from r_RatioFormulaBuilderChild")

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat(" where RatioFormulaBuilderChildId =  {0}", db.BuildParameterName("RatioFormulaBuilderChildId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("RatioFormulaBuilderChildId"), DbType.Int32, r_ratioformulabuilderchild.RatioFormulaBuilderChildId)
        End If

        Dim rowsAffected As Integer
        Try
            If (transaction Is Nothing) Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not dbCommand.Connection Is Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return rowsAffected

    End Function

#End Region

#Region "Select Method"

    ''' <summary>
    ''' It retrieves the list of object of type 'r_RatioFormulaBuilderChild'.
    ''' </summary>
    ''' <returns>It returns the list object.</returns>
    ''' <remarks></remarks>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild)

        Dim sqlCommand As String = "select * from r_RatioFormulaBuilderChild"
        If (Not String.IsNullOrEmpty(criteria)) Then
            sqlCommand = sqlCommand & " where " & criteria
        End If

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (Not dataReader Is Nothing) Then
                If (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Function
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild)
        Return Retrieve(String.Empty, String.Empty)
    End Function
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild)
        Return Retrieve(criteria, String.Empty)
    End Function


#End Region
    ''' <summary>
    ''' It builds the list of the objects from the DataReader.
    ''' </summary>
    ''' <param name="dataReader">The list of objects will be filled from the values of the data reader.</param>
    ''' <returns></returns>
    ''' <remarks>This function is private to this class. It is used to fill the 
    ''' objects from the returned database values through data reader.</remarks>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild)
        Dim r_ratioformulabuilderchildList As New List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild)
        While dataReader.Read()
            Dim r_ratioformulabuilderchild As New Pelravia.Bank.Model.r_RatioFormulaBuilderChild()

            If (Not IsDBNull(dataReader("RatioFormulaBuilderChildId"))) Then
                r_ratioformulabuilderchild.RatioFormulaBuilderChildId = CInt(dataReader("RatioFormulaBuilderChildId"))
            End If
            If (Not IsDBNull(dataReader("RatioFormulaBuilderId"))) Then
                r_ratioformulabuilderchild.RatioFormulaBuilderId = CInt(dataReader("RatioFormulaBuilderId"))
            End If
            If (Not IsDBNull(dataReader("OperatorId"))) Then
                r_ratioformulabuilderchild.OperatorId = CInt(dataReader("OperatorId"))
            End If
            If (Not IsDBNull(dataReader("BTCodeId"))) Then
                r_ratioformulabuilderchild.BTCodeId = CInt(dataReader("BTCodeId"))
            End If
            If (Not IsDBNull(dataReader("RatioFormulaId"))) Then
                r_ratioformulabuilderchild.RatioFormulaId = CInt(dataReader("RatioFormulaId"))
            End If
            If (Not IsDBNull(dataReader("ConstantValue"))) Then
                r_ratioformulabuilderchild.ConstantValue = CDec(dataReader("ConstantValue"))
            End If
            If (Not IsDBNull(dataReader("SeqNo"))) Then
                r_ratioformulabuilderchild.SeqNo = CInt(dataReader("SeqNo"))
            End If

            r_ratioformulabuilderchildList.Add(r_ratioformulabuilderchild)
        End While

        Return r_ratioformulabuilderchildList

    End Function

    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim r_ratioformulabuilderchildList As List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild) = New List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild)()
        Dim dr As DataRow
        Dim r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild = New Pelravia.Bank.Model.r_RatioFormulaBuilderChild()
        Dim props() As PropertyInfo = r_ratioformulabuilderchild.[GetType]().GetProperties()
        For i As Integer = 0 To dt.Rows.Count - 1 Step 1
            dr = dt.Rows(i)
            r_ratioformulabuilderchild = New Pelravia.Bank.Model.r_RatioFormulaBuilderChild()
            For Each pi As PropertyInfo In props

                If dr(pi.Name) Is DBNull.Value Then

                    pi.SetValue(r_ratioformulabuilderchild, Nothing, Nothing)

                Else

                    pi.SetValue(r_ratioformulabuilderchild, dr(pi.Name), Nothing)

                End If
            Next
            r_ratioformulabuilderchildList.Add(r_ratioformulabuilderchild)
        Next

        r_ratioformulabuilderchild = Nothing
        props = Nothing
        Return r_ratioformulabuilderchildList
    End Function

    Public Shared Function ToDataTable(ByVal r_ratioformulabuilderchildList As List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild)) As DataTable

        If r_ratioformulabuilderchildList.Count = 0 Then
            Return Nothing
        End If
        Dim props() As PropertyInfo = r_ratioformulabuilderchildList(0).[GetType]().GetProperties()
        Dim dt As DataTable = New DataTable()
        For i As Integer = 0 To props.Length - 1 Step 1
            Dim prop As PropertyInfo = props(i)
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.[GetType](prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next
        Dim dr As DataRow
        For i As Integer = 0 To r_ratioformulabuilderchildList.Count - 1 Step 1
            Dim r_ratioformulabuilderchild As Pelravia.Bank.Model.r_RatioFormulaBuilderChild = CType(r_ratioformulabuilderchildList(i), Pelravia.Bank.Model.r_RatioFormulaBuilderChild)
            dr = dt.NewRow()
            For Each prop As PropertyInfo In props

                If prop.GetValue(r_ratioformulabuilderchild, Nothing) Is Nothing Then

                    dr(prop.Name) = DBNull.Value

                Else

                    dr(prop.Name) = prop.GetValue(r_ratioformulabuilderchild, Nothing)

                End If
            Next
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        props = Nothing
        Return dt
    End Function

#Region "Retrieve By Primary Key"

    ''' <summary>
    ''' It retrieves the single unique object of type 'r_RatioFormulaBuilderChild'.
    ''' </summary>
    ''' <returns>It returns the single unique object.</returns>
    ''' <remarks></remarks>
    Public Shared Function RetrieveByKey(ByVal ratioformulabuilderchildid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.r_RatioFormulaBuilderChild

        Dim r_ratioformulabuilderchildList As List(Of Pelravia.Bank.Model.r_RatioFormulaBuilderChild) = Retrieve(String.Format("RatioFormulaBuilderChildId = {0}", ratioformulabuilderchildid), connectionStringName)
        If (r_ratioformulabuilderchildList.Count = 0) Then
            Return Nothing
        End If
        Return r_ratioformulabuilderchildList(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal ratioformulabuilderchildid As Integer) As Pelravia.Bank.Model.r_RatioFormulaBuilderChild

        Return RetrieveByKey(ratioformulabuilderchildid, String.Empty)

    End Function

#End Region


End Class
End Namespace
