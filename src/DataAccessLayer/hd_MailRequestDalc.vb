#Region "Namespace.."

Imports System.Data.Common
Imports System.Reflection

Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Text

#End Region

Namespace DataAccessLayer


Public Class hd_MailRequestDalc


#Region "Insert Methods"

    ''' <summary>
    ''' Inserts a hd_MailRequest object into the database
    ''' </summary>
    ''' <param name="hd_mailrequest">The  hd_MailRequest object to be inserted</param>
    Public Shared Sub Insert(ByVal hd_mailrequest As hd_MailRequest)
        Dim MailRequestId As Integer = 0
        Insert(hd_mailrequest, Nothing, String.Empty, MailRequestId)
    End Sub

    ''' <summary>
    ''' Inserts a hd_MailRequest object into the database
    ''' </summary>
    ''' <param name="hd_mailrequest">The  hd_MailRequest object to be inserted</param>
    ''' <param name="connectionStringName">Name of the connection </param>
    Public Shared Sub Insert(ByVal hd_mailrequest As hd_MailRequest, ByVal connectionStringName As String)
        Dim MailRequestId As Integer = 0
        Insert(hd_mailrequest, Nothing, connectionStringName, MailRequestId)
    End Sub

#Region "Insert Methods that Return the identity value"

    ''' <summary>
    ''' Inserts a hd_MailRequest object into the database and returns the primary key assigned by the database.
    ''' </summary>
    ''' <param name="hd_mailrequest">The  hd_MailRequest object to be inserted</param>
    ''' <param name="MailRequestId">The database generated primary key</param>
    Public Shared Sub Insert(ByVal hd_mailrequest As hd_MailRequest, ByRef MailRequestId As Integer)
        Insert(hd_mailrequest, Nothing, String.Empty, MailRequestId)
    End Sub

    ''' <summary>
    ''' Inserts a hd_MailRequest object into the database and returns the primary key assigned by the database.
    ''' </summary>
    ''' <param name="hd_mailrequest">The  hd_MailRequest object to be inserted</param>
    ''' <param name="connectionStringName">Name of the connection </param>
    ''' <param name="MailRequestId">The database generated primary key</param>
    Public Shared Sub Insert(ByVal hd_mailrequest As hd_MailRequest, ByVal connectionStringName As String, ByRef MailRequestId As Integer)
        Insert(hd_mailrequest, Nothing, connectionStringName, MailRequestId)
    End Sub

#End Region

#Region "Insert Methods that take a transaction as a parameter"

    ''' <summary>
    ''' Inserts a hd_MailRequest object into the database, using the supplied transaction, and returns the primary key assigned by the database.
    ''' </summary>
    ''' <param name="hd_mailrequest">The  hd_MailRequest object to be inserted</param>
    ''' <param name="transaction">The database transaction object</param>
    ''' <param name="MailRequestId">The database generated primary key</param>
    Public Shared Sub Insert(ByVal hd_mailrequest As hd_MailRequest, ByVal transaction As DbTransaction, ByRef MailRequestId As Integer)
        Insert(hd_mailrequest, transaction, String.Empty, MailRequestId)
    End Sub

    ''' <summary>
    ''' Inserts a hd_MailRequest object into the database, using the supplied transaction.
    ''' </summary>
    ''' <param name="hd_mailrequest">The  hd_MailRequest object to be inserted</param>
    ''' <param name="transaction">The database transaction object</param>
    ''' <param name="connectionStringName">Name of the connection </param>
    Public Shared Sub Insert(ByVal hd_mailrequest As hd_MailRequest, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim MailRequestId As Integer = 0
        Insert(hd_mailrequest, transaction, connectionStringName, MailRequestId)
    End Sub

    ''' <summary>
    ''' Inserts a hd_MailRequest object into the database, using the supplied transaction.
    ''' </summary>
    ''' <param name="hd_mailrequest">The  hd_MailRequest object to be inserted</param>
    ''' <param name="transaction">The database transaction object</param>
    Public Shared Sub Insert(ByVal hd_mailrequest As hd_MailRequest, ByVal transaction As DbTransaction)
        Dim MailRequestId As Integer = 0
        Insert(hd_mailrequest, transaction, String.Empty, MailRequestId)
    End Sub

    ''' <summary>
    ''' Inserts a hd_MailRequest object into the database, using the supplied transaction, and returns the primary key assigned by the database.
    ''' </summary>
    ''' <param name="hd_mailrequest">The  hd_MailRequest object to be inserted</param>
    ''' <param name="transaction">The database transaction object</param>
    ''' <param name="connectionStringName">Name of the connection </param>
    ''' <param name="MailRequestId">The database generated primary key</param>
    Public Shared Sub Insert(ByVal hd_mailrequest As hd_MailRequest, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MailRequestId As Integer)

        'Create the database object, using the default database service. The
        'default database service is determined through configuration.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim o As Object

        Dim insertSql As New StringBuilder

        insertSql.Append("insert into hd_MailRequest(")
        insertSql.Append("[OrgElementId], [AccountId], [AccountHeadId], [RequestDate], [TypeOfRequest], [Status], [StatusResponseDate], [FromDate], [ToDate], [ChequeNo], [ChequeDate], [PartyName], [ChequeAmount], [IsRevoked]")

        insertSql.Append(") values( ")

        insertSql.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("RequestDate"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("TypeOfRequest"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("Status"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("StatusResponseDate"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("ChequeNo"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("ChequeDate"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("PartyName"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("ChequeAmount"))
        insertSql.AppendFormat(", {0}", db.BuildParameterName("IsRevoked"))
        insertSql.Append(")")
        insertSql.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(insertSql.ToString())
        If hd_mailrequest.OrgElementId IsNot Nothing Then
            o = hd_mailrequest.OrgElementId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, o)

        If hd_mailrequest.AccountId IsNot Nothing Then
            o = hd_mailrequest.AccountId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, o)

        If hd_mailrequest.AccountHeadId IsNot Nothing Then
            o = hd_mailrequest.AccountHeadId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, o)

        If hd_mailrequest.RequestDate IsNot Nothing AndAlso hd_mailrequest.RequestDate.Value <> DateTime.MinValue Then
            o = hd_mailrequest.RequestDate
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("RequestDate"), DbType.DateTime, o)

        If hd_mailrequest.TypeOfRequest IsNot Nothing Then
            o = hd_mailrequest.TypeOfRequest
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TypeOfRequest"), DbType.Int32, o)

        If hd_mailrequest.Status IsNot Nothing Then
            o = hd_mailrequest.Status
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Boolean, o)

        If hd_mailrequest.StatusResponseDate IsNot Nothing AndAlso hd_mailrequest.StatusResponseDate.Value <> DateTime.MinValue Then
            o = hd_mailrequest.StatusResponseDate
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("StatusResponseDate"), DbType.DateTime, o)

        If hd_mailrequest.FromDate IsNot Nothing AndAlso hd_mailrequest.FromDate.Value <> DateTime.MinValue Then
            o = hd_mailrequest.FromDate
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, o)

        If hd_mailrequest.ToDate IsNot Nothing AndAlso hd_mailrequest.ToDate.Value <> DateTime.MinValue Then
            o = hd_mailrequest.ToDate
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, o)

        If hd_mailrequest.ChequeNo IsNot Nothing Then
            o = hd_mailrequest.ChequeNo
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChequeNo"), DbType.Int32, o)

        If hd_mailrequest.ChequeDate IsNot Nothing AndAlso hd_mailrequest.ChequeDate.Value <> DateTime.MinValue Then
            o = hd_mailrequest.ChequeDate
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChequeDate"), DbType.DateTime, o)

        If hd_mailrequest.PartyName IsNot Nothing Then
            o = hd_mailrequest.PartyName
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PartyName"), DbType.String, o)

        If hd_mailrequest.ChequeAmount IsNot Nothing Then
            o = hd_mailrequest.ChequeAmount
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChequeAmount"), DbType.Decimal, o)

        If hd_mailrequest.IsRevoked IsNot Nothing Then
            o = hd_mailrequest.IsRevoked
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsRevoked"), DbType.Boolean, o)

        Try
            ' The transaction object is optional. If it is supplied, then
            ' use its connection for the command object
            If transaction Is Nothing Then
                MailRequestId = CInt(db.ExecuteScalar(dbCommand))
            Else
                MailRequestId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso _
               Not dbCommand.Connection Is Nothing AndAlso _
               dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#End Region


#Region "Update Methods"

    ''' <summary>
    ''' Updates a hd_MailRequest object in the database.
    ''' </summary>
    Public Shared Function Update(ByVal hd_mailrequest As hd_MailRequest) As Integer

        Return (Update(hd_mailrequest, Nothing, Nothing, String.Empty))
    End Function

    ''' <summary>
    ''' Updates a hd_MailRequest object in the database, using the supplied transaction.
    ''' </summary>
    Public Shared Function Update(ByVal hd_mailrequest As hd_MailRequest, ByVal transaction As DbTransaction) As Integer

        Return (Update(hd_mailrequest, Nothing, transaction, String.Empty))
    End Function

    ''' <summary>
    ''' Updates a hd_MailRequest object in the database, using the supplied transaction.
    ''' </summary>
    ''' <remarks>This method differs from the previous Update method in that it enables updation even to Null values in the database/</remarks>
    Public Shared Function Update(ByVal hd_mailrequest As hd_MailRequest, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return (Update(hd_mailrequest, Nothing, transaction, connectionStringName))
    End Function

    ''' <summary>
    ''' Updates a hd_MailRequest object in the database.
    ''' </summary>
    Public Shared Function Update(ByVal hd_mailrequest As hd_MailRequest, ByVal criteria As String) As Integer

        Return (Update(hd_mailrequest, criteria, Nothing, String.Empty))
    End Function

    ''' <summary>
    ''' Updates a hd_MailRequest object in the database.
    ''' </summary>
    ''' <remarks>This method differs from the previous Update method in that it enables updation even to Null values in the database/</remarks>
    Public Shared Function Update(ByVal hd_mailrequest As hd_MailRequest, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return (Update(hd_mailrequest, criteria, Nothing, connectionStringName))
    End Function

    ''' <summary>
    ''' Updates a hd_MailRequest object in the database, using the supplied transaction.
    ''' </summary>
    Public Shared Function Update(ByVal hd_mailrequest As hd_MailRequest, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return (Update(hd_mailrequest, criteria, transaction, String.Empty))
    End Function

    ''' <summary>
    ''' Updates a hd_MailRequest object in the database, using the supplied transaction.
    ''' </summary>
    ''' <remarks>This method differs from the previous Update method in that it enables updation even to Null values in the database/</remarks>
    Public Shared Function Update(ByVal hd_mailrequest As hd_MailRequest, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim updateSql As New StringBuilder

        If hd_mailrequest.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If hd_mailrequest.AccountId IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If hd_mailrequest.AccountHeadId IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If hd_mailrequest.RequestDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("RequestDate = {0}", db.BuildParameterName("RequestDate"))
        End If
        If hd_mailrequest.TypeOfRequest IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("TypeOfRequest = {0}", db.BuildParameterName("TypeOfRequest"))
        End If
        If hd_mailrequest.Status IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If
        If hd_mailrequest.StatusResponseDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("StatusResponseDate = {0}", db.BuildParameterName("StatusResponseDate"))
        End If
        If hd_mailrequest.FromDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
        End If
        If hd_mailrequest.ToDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If
        If hd_mailrequest.ChequeNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("ChequeNo = {0}", db.BuildParameterName("ChequeNo"))
        End If
        If hd_mailrequest.ChequeDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("ChequeDate = {0}", db.BuildParameterName("ChequeDate"))
        End If
        If hd_mailrequest.PartyName IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("PartyName = {0}", db.BuildParameterName("PartyName"))
        End If
        If hd_mailrequest.ChequeAmount IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("ChequeAmount = {0}", db.BuildParameterName("ChequeAmount"))
        End If
        If hd_mailrequest.IsRevoked IsNot Nothing Then
            If Not String.IsNullOrEmpty(updateSql.ToString()) Then
                updateSql.Append(", ")
            End If

            updateSql.AppendFormat("IsRevoked = {0}", db.BuildParameterName("IsRevoked"))
        End If

        If updateSql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            updateSql.AppendFormat("  where  MailRequestId = {0}", db.BuildParameterName("MailRequestId"))
        Else
            updateSql.AppendFormat(" where {0}", criteria)
        End If

        updateSql.Insert(0, "update hd_MailRequest set ")
        dbCommand = db.GetSqlStringCommand(updateSql.ToString())
        If hd_mailrequest.OrgElementId IsNot Nothing Then
            If hd_mailrequest.OrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, hd_mailrequest.OrgElementId)
            End If
        End If
        If hd_mailrequest.AccountId IsNot Nothing Then
            If hd_mailrequest.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, hd_mailrequest.AccountId)
            End If
        End If
        If hd_mailrequest.AccountHeadId IsNot Nothing Then
            If hd_mailrequest.AccountHeadId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, hd_mailrequest.AccountHeadId)
            End If
        End If
        If hd_mailrequest.RequestDate IsNot Nothing Then
            If hd_mailrequest.RequestDate.Value = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RequestDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("RequestDate"), DbType.DateTime, hd_mailrequest.RequestDate)
            End If
        End If
        If hd_mailrequest.TypeOfRequest IsNot Nothing Then
            If hd_mailrequest.TypeOfRequest.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TypeOfRequest"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TypeOfRequest"), DbType.Int32, hd_mailrequest.TypeOfRequest)
            End If
        End If
        If hd_mailrequest.Status IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Boolean, hd_mailrequest.Status)
        End If
        If hd_mailrequest.StatusResponseDate IsNot Nothing Then
            If hd_mailrequest.StatusResponseDate.Value = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StatusResponseDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("StatusResponseDate"), DbType.DateTime, hd_mailrequest.StatusResponseDate)
            End If
        End If
        If hd_mailrequest.FromDate IsNot Nothing Then
            If hd_mailrequest.FromDate.Value = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, hd_mailrequest.FromDate)
            End If
        End If
        If hd_mailrequest.ToDate IsNot Nothing Then
            If hd_mailrequest.ToDate.Value = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, hd_mailrequest.ToDate)
            End If
        End If
        If hd_mailrequest.ChequeNo IsNot Nothing Then
            If hd_mailrequest.ChequeNo.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeNo"), DbType.Int32, hd_mailrequest.ChequeNo)
            End If
        End If
        If hd_mailrequest.ChequeDate IsNot Nothing Then
            If hd_mailrequest.ChequeDate.Value = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeDate"), DbType.DateTime, hd_mailrequest.ChequeDate)
            End If
        End If
        If hd_mailrequest.PartyName IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PartyName"), DbType.String, hd_mailrequest.PartyName)
        End If
        If hd_mailrequest.ChequeAmount IsNot Nothing Then
            If hd_mailrequest.ChequeAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeAmount"), DbType.Decimal, hd_mailrequest.ChequeAmount)
            End If
        End If
        If hd_mailrequest.IsRevoked IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsRevoked"), DbType.Boolean, hd_mailrequest.IsRevoked)
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("MailRequestId"), DbType.Int32, hd_mailrequest.MailRequestId)
        End If

        Dim returnValue As Integer
        Try
            If transaction Is Nothing Then

                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception

            Throw ex

        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()
            End If
        End Try

        Return returnValue
    End Function

#End Region


#Region "Delete Methods"

    ''' <summary>
    ''' Deletes a hd_MailRequest object from the database.
    ''' </summary>
    ''' <returns>Returns the number of rows deleted</returns>

    Public Shared Function Delete(ByVal hd_mailrequest As hd_MailRequest) As Integer

        Return (Delete(hd_mailrequest, Nothing, Nothing, String.Empty))
    End Function

    ''' <summary>
    ''' Deletes a hd_MailRequest object from the database, using the specified transaction
    ''' </summary>
    ''' <returns>Returns the number of rows deleted</returns>

    Public Shared Function Delete(ByVal hd_mailrequest As hd_MailRequest, ByVal transaction As DbTransaction) As Integer

        Return (Delete(hd_mailrequest, Nothing, transaction, String.Empty))
    End Function

    ''' <summary>
    ''' Deletes a hd_MailRequest object from the database, using the specified transaction
    ''' </summary>
    ''' <returns>Returns the number of rows deleted</returns>
    Public Shared Function Delete(ByVal hd_mailrequest As hd_MailRequest, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return (Delete(hd_mailrequest, Nothing, transaction, connectionStringName))
    End Function
    ''' <summary>
    ''' Deletes hd_MailRequest objects from the database based on user defined criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria to apply in deleting the object. All the objects matching this criteria will be deleted</param>
    ''' <returns>Returns the number of rows deleted</returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Return (Delete(Nothing, criteria, Nothing, String.Empty))
    End Function

    ''' <summary>
    ''' Deletes hd_MailRequest objects from the database based on user defined criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria to apply in deleting the object. All the objects matching this criteria will be deleted</param>
    ''' <returns>Returns the number of rows deleted</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return (Delete(Nothing, criteria, Nothing, connectionStringName))
    End Function

    ''' <summary>
    ''' Deletes hd_MailRequest objects from the database based on user defined criteria, using the specified transaction
    ''' </summary>
    ''' <param name="criteria">The criteria to apply in deleting the object. All the objects matching this criteria will be deleted</param>
    ''' <returns>Returns the number of rows deleted</returns>

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return (Delete(Nothing, criteria, transaction, String.Empty))
    End Function

    ''' <summary>
    ''' Deletes hd_MailRequest object(s) from the database based on user defined criteria, using the specified transaction
    ''' </summary>
    ''' <param name="criteria">The criteria to apply in deleting the object(s). All the objects matching this criteria will be deleted</param>
    ''' <param name="connectionStringName">Name of the connection </param>
    ''' <returns>Returns the number of rows deleted</returns>
    Public Shared Function Delete(ByVal hd_mailrequest As hd_MailRequest, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Create the database object, using the default database service. The
        'default database service is determined through configuration.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim deleteSql As New StringBuilder

        deleteSql.AppendFormat("delete from hd_MailRequest")
        If String.IsNullOrEmpty(criteria) Then
            deleteSql.AppendFormat(" where MailRequestId =  {0}", db.BuildParameterName("MailRequestId"))
        Else
            deleteSql.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(deleteSql.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("MailRequestId"), DbType.Int32, hd_mailrequest.MailRequestId)
        End If

        Dim returnValue As Integer
        Try
            'The transaction object is optional. If it is supplied, then
            'use its connection. Otherwise, use the database method that creates its own
            'connection.
            If transaction Is Nothing Then

                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception

            Throw ex

        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()
            End If
        End Try
        Return returnValue
    End Function

#End Region

#Region "Retrieve Methods"


    ''' <summary>
    ''' Retrieves a list of hd_MailRequest objects based on user given criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria for selecting the object(s). All the objects matching the criteria will be selected.</param>
    ''' <param name="connectionStringName">Name of the connection. </param>
    ''' <returns>Returns a List of type hd_MailRequest</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of hd_MailRequest)
        'Create the database object, using  the database service as specified by the connectionStringName. i.e. ConnectionStringName
        Dim db As Database

        Dim dataReader As DbDataReader
        Dim sqlCommand As String = "select * " & _
                                   "from hd_MailRequest"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand + " where " + criteria
        End If
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        dataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves a list of all hd_MailRequest objects.
    ''' </summary>
    ''' <returns>Returns a List of type hd_MailRequest</returns>
    Public Shared Function Retrieve() As List(Of hd_MailRequest)
        Return (Retrieve(String.Empty, String.Empty))
    End Function

    ''' <summary>
    ''' Retrieves a list of hd_MailRequest objects based on user given criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria for selecting the object(s). All the objects matching the criteria will be selected.</param>
    ''' <returns>Returns a List of type hd_MailRequest</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of hd_MailRequest)
        Return (Retrieve(criteria, String.Empty))
    End Function


    ''' <summary>
    ''' Retrieves a single hd_MailRequest object by its primary key.
    ''' </summary>
    ''' <param name="mailrequestid">The primary key of the object.</param>
    ''' <param name="connectionStringName">Name of the connection. </param>
    ''' <returns>Returns the hd_MailRequest object, or Nothing if none is found</returns>
    Public Shared Function RetrieveByKey(ByVal mailrequestid As Integer, ByVal connectionStringName As String) As hd_MailRequest
        Dim lst As List(Of hd_MailRequest)
        lst = Retrieve(String.Format("MailRequestId = {0}", mailrequestid), connectionStringName)
        If lst.Count = 0 Then
            Return Nothing
        Else
            Return lst.Item(0)

        End If
    End Function

    ''' <summary>
    ''' Retrieves a single hd_MailRequest object by its primary key.
    ''' </summary>
    ''' <param name="mailrequestid">The primary key of the object.</param>
    ''' <returns>Returns the hd_MailRequest object, or Nothing if none is found</returns>
    Public Shared Function RetrieveByKey(ByVal mailrequestid As Integer) As hd_MailRequest
        Return (RetrieveByKey(mailrequestid, String.Empty))

    End Function


    ''' <summary>
    ''' Builds a list of objects from the database, based on the data in the database
    ''' </summary>
    ''' <param name="dataReader">Datareader pointing to the database records</param>
    ''' <returns>A collection of hd_MailRequest objects</returns>

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of hd_MailRequest)


        Dim objList As New List(Of hd_MailRequest)

        Dim obj As hd_MailRequest
        While dataReader.Read
            obj = New hd_MailRequest

            If Not IsDBNull(dataReader("MailRequestId")) Then
                obj.MailRequestId = CInt(dataReader("MailRequestId"))
            End If
            If Not IsDBNull(dataReader("OrgElementId")) Then
                obj.OrgElementId = CInt(dataReader("OrgElementId"))
            End If
            If Not IsDBNull(dataReader("AccountId")) Then
                obj.AccountId = CInt(dataReader("AccountId"))
            End If
            If Not IsDBNull(dataReader("AccountHeadId")) Then
                obj.AccountHeadId = CInt(dataReader("AccountHeadId"))
            End If
            If Not IsDBNull(dataReader("RequestDate")) Then
                obj.RequestDate = CDate(dataReader("RequestDate"))
            End If
            If Not IsDBNull(dataReader("TypeOfRequest")) Then
                obj.TypeOfRequest = CInt(dataReader("TypeOfRequest"))
            End If
            If Not IsDBNull(dataReader("Status")) Then
                obj.Status = CBool(dataReader("Status"))
            End If
            If Not IsDBNull(dataReader("StatusResponseDate")) Then
                obj.StatusResponseDate = CDate(dataReader("StatusResponseDate"))
            End If
            If Not IsDBNull(dataReader("FromDate")) Then
                obj.FromDate = CDate(dataReader("FromDate"))
            End If
            If Not IsDBNull(dataReader("ToDate")) Then
                obj.ToDate = CDate(dataReader("ToDate"))
            End If
            If Not IsDBNull(dataReader("ChequeNo")) Then
                obj.ChequeNo = CInt(dataReader("ChequeNo"))
            End If
            If Not IsDBNull(dataReader("ChequeDate")) Then
                obj.ChequeDate = CDate(dataReader("ChequeDate"))
            End If
            If Not IsDBNull(dataReader("PartyName")) Then
                obj.PartyName = CStr(dataReader("PartyName"))
            End If
            If Not IsDBNull(dataReader("ChequeAmount")) Then
                obj.ChequeAmount = CDec(dataReader("ChequeAmount"))
            End If
            If Not IsDBNull(dataReader("IsRevoked")) Then
                obj.IsRevoked = CBool(dataReader("IsRevoked"))
            End If

            objList.Add(obj)
        End While
        Return objList

    End Function


#End Region

#Region "ToDataTable"
    ''' <summary>
    ''' Creates a collection of type hd_MailRequest
    ''' from the passed DataTable.
    ''' </summary>
    ''' <param name="dt">DataTable</param>
    ''' <returns>Collection of hd_MailRequest </returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of hd_MailRequest)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim hd_mailrequestList As New List(Of hd_MailRequest)
        Dim hd_mailrequest As New hd_MailRequest

        Dim fields As PropertyInfo() = hd_mailrequest.[GetType]().GetProperties()

        Dim row As DataRow

        For index As Integer = 0 To dt.Rows.Count - 1
            row = dt.Rows(index)
            hd_mailrequest = New hd_MailRequest()

            For Each prop As PropertyInfo In fields
                If (row(prop.Name) Is DBNull.Value) Then
                    prop.SetValue(hd_mailrequest, Nothing, Nothing)
                Else
                    prop.SetValue(hd_mailrequest, row(prop.Name), Nothing)
                End If
            Next
            hd_mailrequestList.Add(hd_mailrequest)
        Next
        hd_mailrequest = Nothing
        fields = Nothing
        Return hd_mailrequestList
    End Function

    ''' <summary>
    ''' Creates a System.Data.DataTable from the passed 
    ''' List of type hd_MailRequest.
    ''' </summary>
    ''' <param name="hd_mailrequestList">List of hd_MailRequest</param>
    ''' <returns>System.Data.DataTable</returns>
    Public Shared Function ToDataTable(ByVal hd_mailrequestList As List(Of hd_MailRequest)) As DataTable
        If hd_mailrequestList.Count = 0 Then
            Return Nothing
        End If
        Dim fields As PropertyInfo() = hd_mailrequestList(0).[GetType]().GetProperties()
        Dim dataTable As New DataTable()
        For fieldCount As Integer = 0 To fields.Length - 1
            If fields(fieldCount).PropertyType.IsGenericType Then
                dataTable.Columns.Add(New DataColumn(fields(fieldCount).Name, Type.GetType(fields(fieldCount).PropertyType.ToString().Substring(fields(fieldCount).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(fields(fieldCount).Name, fields(fieldCount).PropertyType))
            End If
        Next
        Dim row As DataRow

        For Each hd_mailrequest As hd_MailRequest In hd_mailrequestList
            row = dataTable.NewRow()

            For Each fieldInfo As PropertyInfo In fields
                If fieldInfo.GetValue(hd_mailrequest, Nothing) Is Nothing Then
                    row(fieldInfo.Name) = DBNull.Value
                Else
                    row(fieldInfo.Name) = fieldInfo.GetValue(hd_mailrequest, Nothing)
                End If
            Next
            dataTable.Rows.Add(row)
        Next
        row = Nothing
        fields = Nothing
        Return dataTable

    End Function

#End Region

#Region "Methods re Custom Development"
#End Region

End Class


End Namespace
