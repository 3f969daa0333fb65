#Region " Namespaces "

Imports System.Text
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

''' <summary>
''' This class is used to Insert, Update, Delete and Retrieve data in x_DormantTransaction table in database
''' </summary>
Public Class x_DormantTransactionDalc
#Region " Insert Function(s) "

    ''' <summary>
    ''' This method uses enterprise library to insert a record in the x_DormantTransaction Table
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: Object of collection class type x_DormantTransaction to be inserted </param>
    Public Shared Sub Insert(ByVal x_dormanttransaction As x_DormantTransaction)
        Insert(x_dormanttransaction, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert a record in the x_DormantTransaction Table 
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: Object of collection class type x_DormantTransaction to be inserted </param>
    Public Shared Sub Insert(ByVal x_dormanttransaction As x_DormantTransaction, ByVal connectionStringName As String)
        Insert(x_dormanttransaction, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert a record in the x_DormantTransaction Table 
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: Object of collection class type x_DormantTransaction to be inserted </param>
    Public Shared Sub Insert(ByVal x_dormanttransaction As x_DormantTransaction, ByRef DormantTransactionId As Int32)
        Insert(x_dormanttransaction, Nothing, String.Empty, DormantTransactionId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert a record in the x_DormantTransaction Table 
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: Object of collection class type x_DormantTransaction to be inserted </param>
    Public Shared Sub Insert(ByVal x_dormanttransaction As x_DormantTransaction, ByVal connectionStringName As String, ByRef DormantTransactionId As Int32)
        Insert(x_dormanttransaction, Nothing, connectionStringName, DormantTransactionId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert a record in the x_DormantTransaction Table 
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: Object of collection class type x_DormantTransaction to be inserted </param>
    Public Shared Sub Insert(ByVal x_dormanttransaction As x_DormantTransaction, ByVal transaction As DbTransaction, ByRef DormantTransactionId As Int32)
        Insert(x_dormanttransaction, transaction, String.Empty, DormantTransactionId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert a record in the x_DormantTransaction Table 
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: Object of collection class type x_DormantTransaction to be inserted </param>
    Public Shared Sub Insert(ByVal x_dormanttransaction As x_DormantTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(x_dormanttransaction, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert a record in the x_DormantTransaction Table
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: Object of collection class type x_DormantTransaction to be inserted </param>
    Public Shared Sub Insert(ByVal x_dormanttransaction As x_DormantTransaction, ByVal transaction As DbTransaction)
        Insert(x_dormanttransaction, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert a record in the x_DormantTransaction Table 
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: Object of collection class type x_DormantTransaction to be inserted </param>
    Public Shared Sub Insert(ByVal x_dormanttransaction As x_DormantTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DormantTransactionId As Int32)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As String = "insert into x_DormantTransaction("
        sqlCommand += "[AccountId], [UpToDate], [AccountHeadId], [ContraAccountHeadId], [ExecutionDate], [LastTransactionDate], [PassFlag], [PostFlag], [OrgElementId], [Remark], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]"
        sqlCommand += ") values( "
        sqlCommand += "" + db.BuildParameterName("AccountId")
        sqlCommand += ", " + db.BuildParameterName("UpToDate")
        sqlCommand += ", " + db.BuildParameterName("AccountHeadId")
        sqlCommand += ", " + db.BuildParameterName("ContraAccountHeadId")
        sqlCommand += ", " + db.BuildParameterName("ExecutionDate")
        sqlCommand += ", " + db.BuildParameterName("LastTransactionDate")
        sqlCommand += ", " + db.BuildParameterName("PassFlag")
        sqlCommand += ", " + db.BuildParameterName("PostFlag")
        sqlCommand += ", " + db.BuildParameterName("OrgElementId")
        sqlCommand += ", " + db.BuildParameterName("Remark")
        sqlCommand += ", " + db.BuildParameterName("EnteredBy")
        sqlCommand += ", " + db.BuildParameterName("PassedBy")
        sqlCommand += ", " + db.BuildParameterName("CreatedBy")
        sqlCommand += ", " + db.BuildParameterName("CreatedOn")
        sqlCommand += ", " + db.BuildParameterName("LastModifiedBy")
        sqlCommand += ", " + db.BuildParameterName("LastModifiedOn")
        sqlCommand += ")"
        sqlCommand += " select scope_identity()"

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand)

        Dim parameterValue As Object
        If x_dormanttransaction.AccountId IsNot Nothing _
                AndAlso x_dormanttransaction.AccountId.HasValue Then
            parameterValue = x_dormanttransaction.AccountId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, parameterValue)

        If x_dormanttransaction.UpToDate IsNot Nothing _
                AndAlso x_dormanttransaction.UpToDate.HasValue AndAlso x_dormanttransaction.UpToDate.Value <> DateTime.MinValue Then
            parameterValue = x_dormanttransaction.UpToDate
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("UpToDate"), DbType.DateTime, parameterValue)

        If x_dormanttransaction.AccountHeadId IsNot Nothing _
                AndAlso x_dormanttransaction.AccountHeadId.HasValue Then
            parameterValue = x_dormanttransaction.AccountHeadId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, parameterValue)

        If x_dormanttransaction.ContraAccountHeadId IsNot Nothing _
                AndAlso x_dormanttransaction.ContraAccountHeadId.HasValue Then
            parameterValue = x_dormanttransaction.ContraAccountHeadId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ContraAccountHeadId"), DbType.Int32, parameterValue)

        If x_dormanttransaction.ExecutionDate IsNot Nothing _
                AndAlso x_dormanttransaction.ExecutionDate.HasValue AndAlso x_dormanttransaction.ExecutionDate.Value <> DateTime.MinValue Then
            parameterValue = x_dormanttransaction.ExecutionDate
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionDate"), DbType.DateTime, parameterValue)

        If x_dormanttransaction.LastTransactionDate IsNot Nothing _
                AndAlso x_dormanttransaction.LastTransactionDate.HasValue AndAlso x_dormanttransaction.LastTransactionDate.Value <> DateTime.MinValue Then
            parameterValue = x_dormanttransaction.LastTransactionDate
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastTransactionDate"), DbType.DateTime, parameterValue)

        If x_dormanttransaction.PassFlag IsNot Nothing _
                AndAlso x_dormanttransaction.PassFlag.HasValue Then
            parameterValue = x_dormanttransaction.PassFlag
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Boolean, parameterValue)

        If x_dormanttransaction.PostFlag IsNot Nothing _
                AndAlso x_dormanttransaction.PostFlag.HasValue Then
            parameterValue = x_dormanttransaction.PostFlag
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PostFlag"), DbType.Boolean, parameterValue)

        If x_dormanttransaction.OrgElementId IsNot Nothing _
                AndAlso x_dormanttransaction.OrgElementId.HasValue Then
            parameterValue = x_dormanttransaction.OrgElementId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, parameterValue)

        If x_dormanttransaction.Remark IsNot Nothing Then
            parameterValue = x_dormanttransaction.Remark
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remark"), DbType.String, parameterValue)

        If x_dormanttransaction.EnteredBy IsNot Nothing _
                AndAlso x_dormanttransaction.EnteredBy.HasValue Then
            parameterValue = x_dormanttransaction.EnteredBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, parameterValue)

        If x_dormanttransaction.PassedBy IsNot Nothing _
                AndAlso x_dormanttransaction.PassedBy.HasValue Then
            parameterValue = x_dormanttransaction.PassedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, parameterValue)

        If x_dormanttransaction.CreatedBy IsNot Nothing _
                AndAlso x_dormanttransaction.CreatedBy.HasValue Then
            parameterValue = x_dormanttransaction.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

        If x_dormanttransaction.CreatedOn IsNot Nothing _
                AndAlso x_dormanttransaction.CreatedOn.HasValue AndAlso x_dormanttransaction.CreatedOn.Value <> DateTime.MinValue Then
            parameterValue = x_dormanttransaction.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

        If x_dormanttransaction.LastModifiedBy IsNot Nothing _
                AndAlso x_dormanttransaction.LastModifiedBy.HasValue Then
            parameterValue = x_dormanttransaction.LastModifiedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

        If x_dormanttransaction.LastModifiedOn IsNot Nothing _
                AndAlso x_dormanttransaction.LastModifiedOn.HasValue AndAlso x_dormanttransaction.LastModifiedOn.Value <> DateTime.MinValue Then
            parameterValue = x_dormanttransaction.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

        Try
            If transaction Is Nothing Then
                DormantTransactionId = CInt(db.ExecuteScalar(dbCommand))
            Else
                DormantTransactionId = CInt(db.ExecuteScalar(dbCommand, transaction))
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

#Region " Update Function(s) "

    ''' <summary>
    ''' This method, updates the values of a record of x_DormantTransaction in database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction : The object of type, x_DormantTransaction whose values are to be updated </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Update(ByVal x_dormanttransaction As x_DormantTransaction) As Integer
        Return Update(x_dormanttransaction, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method, updates the values of a record of x_DormantTransaction in database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction : The object of type, x_DormantTransaction whose values are to be updated </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Update(ByVal x_dormanttransaction As x_DormantTransaction, ByVal transaction As DbTransaction) As Integer
        Return Update(x_dormanttransaction, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method, updates the values of a record of x_DormantTransaction in database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction : The object of type, x_DormantTransaction whose values are to be updated </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Update(ByVal x_dormanttransaction As x_DormantTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_dormanttransaction, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method, updates the values of a record of x_DormantTransaction in database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction : The object of type, x_DormantTransaction whose values are to be updated </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Update(ByVal x_dormanttransaction As x_DormantTransaction, ByVal criteria As String) As Integer
        Return Update(x_dormanttransaction, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method, updates the values of a record of x_DormantTransaction in database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction : The object of type, x_DormantTransaction whose values are to be updated </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Update(ByVal x_dormanttransaction As x_DormantTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_dormanttransaction, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method, updates the values of a record of x_DormantTransaction in database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction : The object of type, x_DormantTransaction whose values are to be updated </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Update(ByVal x_dormanttransaction As x_DormantTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(x_dormanttransaction, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method, updates the values of a record of x_DormantTransaction in database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction : The object of type, x_DormantTransaction whose values are to be updated </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Update(ByVal x_dormanttransaction As x_DormantTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder
        If x_dormanttransaction.AccountId IsNot Nothing _
                AndAlso x_dormanttransaction.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If x_dormanttransaction.UpToDate IsNot Nothing _
                AndAlso x_dormanttransaction.UpToDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("UpToDate = {0}", db.BuildParameterName("UpToDate"))
        End If
        If x_dormanttransaction.AccountHeadId IsNot Nothing _
                AndAlso x_dormanttransaction.AccountHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If x_dormanttransaction.ContraAccountHeadId IsNot Nothing _
                AndAlso x_dormanttransaction.ContraAccountHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ContraAccountHeadId = {0}", db.BuildParameterName("ContraAccountHeadId"))
        End If
        If x_dormanttransaction.ExecutionDate IsNot Nothing _
                AndAlso x_dormanttransaction.ExecutionDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ExecutionDate = {0}", db.BuildParameterName("ExecutionDate"))
        End If
        If x_dormanttransaction.LastTransactionDate IsNot Nothing _
                AndAlso x_dormanttransaction.LastTransactionDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastTransactionDate = {0}", db.BuildParameterName("LastTransactionDate"))
        End If
        If x_dormanttransaction.PassFlag IsNot Nothing _
                AndAlso x_dormanttransaction.PassFlag.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
        End If
        If x_dormanttransaction.PostFlag IsNot Nothing _
                AndAlso x_dormanttransaction.PostFlag.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PostFlag = {0}", db.BuildParameterName("PostFlag"))
        End If
        If x_dormanttransaction.OrgElementId IsNot Nothing _
                AndAlso x_dormanttransaction.OrgElementId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If x_dormanttransaction.Remark IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remark = {0}", db.BuildParameterName("Remark"))
        End If
        If x_dormanttransaction.EnteredBy IsNot Nothing _
                AndAlso x_dormanttransaction.EnteredBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If
        If x_dormanttransaction.PassedBy IsNot Nothing _
                AndAlso x_dormanttransaction.PassedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
        End If
        If x_dormanttransaction.CreatedBy IsNot Nothing _
                AndAlso x_dormanttransaction.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_dormanttransaction.CreatedOn IsNot Nothing _
                AndAlso x_dormanttransaction.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_dormanttransaction.LastModifiedBy IsNot Nothing _
                AndAlso x_dormanttransaction.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_dormanttransaction.LastModifiedOn IsNot Nothing _
                AndAlso x_dormanttransaction.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  DormantTransactionId = {0}", db.BuildParameterName("DormantTransactionId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        sqlCommand.Insert(0, "update x_DormantTransaction set ")

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

        If x_dormanttransaction.AccountId IsNot Nothing _
                AndAlso x_dormanttransaction.AccountId.HasValue Then
            If x_dormanttransaction.AccountId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_dormanttransaction.AccountId)
            End If
        End If
        If x_dormanttransaction.UpToDate IsNot Nothing _
                AndAlso x_dormanttransaction.UpToDate.HasValue Then
            If x_dormanttransaction.UpToDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UpToDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("UpToDate"), DbType.DateTime, x_dormanttransaction.UpToDate)
            End If
        End If
        If x_dormanttransaction.AccountHeadId IsNot Nothing _
                AndAlso x_dormanttransaction.AccountHeadId.HasValue Then
            If x_dormanttransaction.AccountHeadId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_dormanttransaction.AccountHeadId)
            End If
        End If
        If x_dormanttransaction.ContraAccountHeadId IsNot Nothing _
                AndAlso x_dormanttransaction.ContraAccountHeadId.HasValue Then
            If x_dormanttransaction.ContraAccountHeadId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ContraAccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ContraAccountHeadId"), DbType.Int32, x_dormanttransaction.ContraAccountHeadId)
            End If
        End If
        If x_dormanttransaction.ExecutionDate IsNot Nothing _
                AndAlso x_dormanttransaction.ExecutionDate.HasValue Then
            If x_dormanttransaction.ExecutionDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionDate"), DbType.DateTime, x_dormanttransaction.ExecutionDate)
            End If
        End If
        If x_dormanttransaction.LastTransactionDate IsNot Nothing _
                AndAlso x_dormanttransaction.LastTransactionDate.HasValue Then
            If x_dormanttransaction.LastTransactionDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastTransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastTransactionDate"), DbType.DateTime, x_dormanttransaction.LastTransactionDate)
            End If
        End If
        If x_dormanttransaction.PassFlag IsNot Nothing _
                AndAlso x_dormanttransaction.PassFlag.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Boolean, x_dormanttransaction.PassFlag)
        End If
        If x_dormanttransaction.PostFlag IsNot Nothing _
                AndAlso x_dormanttransaction.PostFlag.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PostFlag"), DbType.Boolean, x_dormanttransaction.PostFlag)
        End If
        If x_dormanttransaction.OrgElementId IsNot Nothing _
                AndAlso x_dormanttransaction.OrgElementId.HasValue Then
            If x_dormanttransaction.OrgElementId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_dormanttransaction.OrgElementId)
            End If
        End If
        If x_dormanttransaction.Remark IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remark"), DbType.String, x_dormanttransaction.Remark)
        End If
        If x_dormanttransaction.EnteredBy IsNot Nothing _
                AndAlso x_dormanttransaction.EnteredBy.HasValue Then
            If x_dormanttransaction.EnteredBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_dormanttransaction.EnteredBy)
            End If
        End If
        If x_dormanttransaction.PassedBy IsNot Nothing _
                AndAlso x_dormanttransaction.PassedBy.HasValue Then
            If x_dormanttransaction.PassedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_dormanttransaction.PassedBy)
            End If
        End If
        If x_dormanttransaction.CreatedBy IsNot Nothing _
                AndAlso x_dormanttransaction.CreatedBy.HasValue Then
            If x_dormanttransaction.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_dormanttransaction.CreatedBy)
            End If
        End If
        If x_dormanttransaction.CreatedOn IsNot Nothing _
                AndAlso x_dormanttransaction.CreatedOn.HasValue Then
            If x_dormanttransaction.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_dormanttransaction.CreatedOn)
            End If
        End If
        If x_dormanttransaction.LastModifiedBy IsNot Nothing _
                AndAlso x_dormanttransaction.LastModifiedBy.HasValue Then
            If x_dormanttransaction.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_dormanttransaction.LastModifiedBy)
            End If
        End If
        If x_dormanttransaction.LastModifiedOn IsNot Nothing _
                AndAlso x_dormanttransaction.LastModifiedOn.HasValue Then
            If x_dormanttransaction.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_dormanttransaction.LastModifiedOn)
            End If
        End If
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("DormantTransactionId"), DbType.Int32, x_dormanttransaction.DormantTransactionId)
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
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region " Delete Function(s) "

    ''' <summary>
    ''' This method deletes a record of x_DormantTransaction from database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: The object of type, x_DormantTransaction that has to be deleted </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Delete(ByVal x_dormanttransaction As x_DormantTransaction) As Integer
        Return Delete(x_dormanttransaction, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes a record of x_DormantTransaction from database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: The object of type, x_DormantTransaction that has to be deleted </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Delete(ByVal x_dormanttransaction As x_DormantTransaction, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_dormanttransaction, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes a record of x_DormantTransaction from database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction: The object of type, x_DormantTransaction that has to be deleted </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Delete(ByVal x_dormanttransaction As x_DormantTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_dormanttransaction, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes the records of x_DormantTransaction matching the criteria from database
    ''' </summary>
    '''<param name="criteria">criteria : The condition selecting the records that have to be deleted </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes the records of x_DormantTransaction matching the criteria from database
    ''' </summary>
    '''<param name="criteria">criteria : The condition selecting the records that have to be deleted </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes the records of x_DormantTransaction matching the criteria from database
    ''' </summary>
    '''<param name="criteria">criteria : The condition selecting the records that have to be deleted </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes a record of x_DormantTransaction from database
    ''' </summary>
    '''<param name="x_dormanttransaction">x_dormanttransaction : The object of type, x_DormantTransaction that  has to be deleted </param>
    ''' <returns>Status of the SQL execution</returns>
    Public Shared Function Delete(ByVal x_dormanttransaction As x_DormantTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from x_DormantTransaction")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where DormantTransactionId =  {0}", db.BuildParameterName("DormantTransactionId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("DormantTransactionId"), DbType.Int32, x_dormanttransaction.DormantTransactionId)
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
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region " Retrieve Function(s) "

    ''' <summary>
    ''' This method retrieves all the records of x_DormantTransaction from database
    ''' </summary>
    ''' <returns>Object collection of type x_DormantTransaction</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_DormantTransaction)
        Dim sqlCommand As String = "select * from x_DormantTransaction"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand + " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This method retrieves all the records of x_DormantTransaction from database
    ''' </summary>
    ''' <returns>Object collection of type x_DormantTransaction</returns>
    Public Shared Function Retrieve() As List(Of x_DormantTransaction)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' This method retrieves all the records of x_DormantTransaction from database
    ''' </summary>
    ''' <returns>Object collection of type x_DormantTransaction</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_DormantTransaction)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' This method retrieves a record of x_DormantTransaction from database
    ''' </summary>
    '''<param name="dormanttransactionid">dormanttransactionid: The primary key value, based on which a record is retrieved from database</param>
    ''' <returns>Instance of x_DormantTransaction class</returns>
    Public Shared Function RetrieveByKey(ByVal dormanttransactionid As Int32, ByVal connectionStringName As String) As x_DormantTransaction
        Dim result As List(Of x_DormantTransaction) = Retrieve(String.Format("DormantTransactionId = {0}", dormanttransactionid), connectionStringName)

        If result.Count = 0 Then
            Return Nothing
        Else
            Return result.Item(0)
        End If
    End Function

    ''' <summary>
    ''' This method retrieves a record of x_DormantTransaction from database
    ''' </summary>
    '''<param name="dormanttransactionid">dormanttransactionid: The primary key value, based on which a record is retrieved from database</param>
    ''' <returns>Instance of x_DormantTransaction class</returns>
    Public Shared Function RetrieveByKey(ByVal dormanttransactionid As Int32) As x_DormantTransaction
        Return RetrieveByKey(dormanttransactionid, String.Empty)
    End Function

    ''' <summary>
    ''' This method populates the List collection with objects from database
    ''' </summary>
    '''<param name="dataReader">A DbDataReader object</param>
    ''' <returns>List collection of x_DormantTransaction</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_DormantTransaction)
        Dim x_dormanttransactionList As New List(Of x_DormantTransaction)

        While dataReader.Read()
            Dim x_dormanttransaction As New x_DormantTransaction
            If Not IsDBNull(dataReader.Item("DormantTransactionId")) Then
                x_dormanttransaction.DormantTransactionId = CType(dataReader.Item("DormantTransactionId"), Int32)
            End If
            If Not IsDBNull(dataReader.Item("AccountId")) Then
                x_dormanttransaction.AccountId = CType(dataReader.Item("AccountId"), Int32)
            End If
            If Not IsDBNull(dataReader.Item("UpToDate")) Then
                x_dormanttransaction.UpToDate = CType(dataReader.Item("UpToDate"), DateTime)
            End If
            If Not IsDBNull(dataReader.Item("AccountHeadId")) Then
                x_dormanttransaction.AccountHeadId = CType(dataReader.Item("AccountHeadId"), Int32)
            End If
            If Not IsDBNull(dataReader.Item("ContraAccountHeadId")) Then
                x_dormanttransaction.ContraAccountHeadId = CType(dataReader.Item("ContraAccountHeadId"), Int32)
            End If
            If Not IsDBNull(dataReader.Item("ExecutionDate")) Then
                x_dormanttransaction.ExecutionDate = CType(dataReader.Item("ExecutionDate"), DateTime)
            End If
            If Not IsDBNull(dataReader.Item("LastTransactionDate")) Then
                x_dormanttransaction.LastTransactionDate = CType(dataReader.Item("LastTransactionDate"), DateTime)
            End If
            If Not IsDBNull(dataReader.Item("PassFlag")) Then
                x_dormanttransaction.PassFlag = CType(dataReader.Item("PassFlag"), Boolean)
            End If
            If Not IsDBNull(dataReader.Item("PostFlag")) Then
                x_dormanttransaction.PostFlag = CType(dataReader.Item("PostFlag"), Boolean)
            End If
            If Not IsDBNull(dataReader.Item("OrgElementId")) Then
                x_dormanttransaction.OrgElementId = CType(dataReader.Item("OrgElementId"), Int32)
            End If
            If Not IsDBNull(dataReader.Item("Remark")) Then
                x_dormanttransaction.Remark = CType(dataReader.Item("Remark"), String)
            End If
            If Not IsDBNull(dataReader.Item("EnteredBy")) Then
                x_dormanttransaction.EnteredBy = CType(dataReader.Item("EnteredBy"), Int32)
            End If
            If Not IsDBNull(dataReader.Item("PassedBy")) Then
                x_dormanttransaction.PassedBy = CType(dataReader.Item("PassedBy"), Int32)
            End If
            If Not IsDBNull(dataReader.Item("CreatedBy")) Then
                x_dormanttransaction.CreatedBy = CType(dataReader.Item("CreatedBy"), Int32)
            End If
            If Not IsDBNull(dataReader.Item("CreatedOn")) Then
                x_dormanttransaction.CreatedOn = CType(dataReader.Item("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
                x_dormanttransaction.LastModifiedBy = CType(dataReader.Item("LastModifiedBy"), Int32)
            End If
            If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
                x_dormanttransaction.LastModifiedOn = CType(dataReader.Item("LastModifiedOn"), DateTime)
            End If

            x_dormanttransactionList.Add(x_dormanttransaction)
        End While

        Return x_dormanttransactionList
    End Function

    ''' <summary>
    ''' This method maps a dataset to a List of X_DormantTransaction class.
    ''' </summary>
    '''<param name="dt">dt: A dataset containing the records of type, X_DormantTransaction </param>
    ''' <returns>A collection of X_DormantTransaction objects</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of X_DormantTransaction)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim dataRow As DataRow
        Dim x_dormanttransactionList As New List(Of X_DormantTransaction)
        Dim x_dormanttransaction As New X_DormantTransaction
        Dim indexer As Integer
        Dim propertyCol() As Reflection.PropertyInfo = x_dormanttransaction.GetType.GetProperties
        For indexer = 0 To dt.Rows.Count - 1
            dataRow = dt.Rows(indexer)
            x_dormanttransaction = New X_DormantTransaction
            Dim property_ As Reflection.PropertyInfo
            For Each property_ In propertyCol
                If dataRow(property_.Name) Is DBNull.Value Then
                    property_.SetValue(x_dormanttransaction, Nothing, Nothing)
                Else
                    property_.SetValue(x_dormanttransaction, dataRow(property_.Name), Nothing)
                End If
            Next
            x_dormanttransactionList.Add(x_dormanttransaction)
        Next
        x_dormanttransaction = Nothing
        propertyCol = Nothing
        Return x_dormanttransactionList
    End Function

    ''' <summary>
    ''' This method maps a List of X_DormantTransaction object to data table.
    ''' </summary>
    '''<param name="x_dormanttransactionList">x_dormanttransactionList: A collection of type, X_DormantTransaction </param>
    ''' <returns>A dataset containing records of X_DormantTransaction objects</returns>
    Public Shared Function ToDataTable(ByVal x_dormanttransactionList As List(Of X_DormantTransaction)) As DataTable
        If x_dormanttransactionList.Count = 0 Then
            Return Nothing
        End If

        Dim dataRow As DataRow
        Dim indexer As Integer
        Dim propertyCol() As Reflection.PropertyInfo = x_dormanttransactionList.Item(0).GetType.GetProperties
        Dim property_ As Reflection.PropertyInfo
        Dim dataTable As New DataTable
        For indexer = 0 To propertyCol.Length - 1
            property_ = CType(propertyCol(indexer), Reflection.PropertyInfo)
            If property_.PropertyType.IsGenericType Then
                dataTable.Columns.Add(New DataColumn(property_.Name, Type.GetType(property_.PropertyType.ToString.Substring(property_.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(property_.Name, property_.PropertyType))
            End If
        Next

        Dim x_dormanttransaction As X_DormantTransaction
        For indexer = 0 To x_dormanttransactionList.Count - 1
            x_dormanttransaction = CType(x_dormanttransactionList.Item(indexer), X_DormantTransaction)
            dataRow = dataTable.NewRow
            Dim innerIndexer As Integer = 0
            Do Until innerIndexer = propertyCol.Length
                property_ = CType(propertyCol(innerIndexer), Reflection.PropertyInfo)
                If property_.GetValue(x_dormanttransaction, Nothing) Is Nothing Then
                    dataRow((property_.Name)) = DBNull.Value
                Else
                    dataRow((property_.Name)) = property_.GetValue(x_dormanttransaction, Nothing)
                End If
                innerIndexer += 1
            Loop
            dataTable.Rows.Add(dataRow)
        Next
        dataRow = Nothing
        propertyCol = Nothing
        Return dataTable
    End Function

#End Region

End Class
End Namespace
