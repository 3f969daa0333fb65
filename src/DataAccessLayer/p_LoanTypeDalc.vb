#Region "Namespace Region"

Imports System.Data.Common
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
#End Region


Namespace DataAccessLayer
Public Class p_LoanTypeDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Add new p_LoanType to the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be added.</param>
    Public Shared Sub Insert(ByVal p_loantype As p_LoanType)
        Dim LoanTypeId As Integer = 0
        Insert(p_loantype, Nothing, String.Empty, LoanTypeId)
    End Sub

    ''' <summary>
    ''' Add new p_LoanType to the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be added.</param>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    Public Shared Sub Insert(ByVal p_loantype As p_LoanType, ByVal connectionStringName As String)
        Dim LoanTypeId As Integer = 0
        Insert(p_loantype, Nothing, connectionStringName, LoanTypeId)
    End Sub

    ''' <summary>
    ''' Add new p_LoanType to the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be added.</param>
    ''' <param name="LoanTypeId">The Stored Procedure OUT parameter.</param>
    Public Shared Sub Insert(ByVal p_loantype As p_LoanType, ByRef LoanTypeId As Integer)
        Insert(p_loantype, Nothing, String.Empty, LoanTypeId)
    End Sub

    ''' <summary>
    ''' Add new p_LoanType to the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be added.</param>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    ''' <param name="LoanTypeId">The Stored Procedure OUT parameter.</param>
    Public Shared Sub Insert(ByVal p_loantype As p_LoanType, ByVal connectionStringName As String, ByRef LoanTypeId As Integer)
        Insert(p_loantype, Nothing, connectionStringName, LoanTypeId)
    End Sub

    ''' <summary>
    ''' Add new p_LoanType to the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be added.</param>
    ''' <param name="transaction">If the insert operation is a part of the transaction then the DbTransaction object to be passed.</param>
    ''' <param name="LoanTypeId">The Stored Procedure OUT parameter.</param>
    Public Shared Sub Insert(ByVal p_loantype As p_LoanType, ByVal transaction As DbTransaction, ByRef LoanTypeId As Integer)
        Insert(p_loantype, transaction, String.Empty, LoanTypeId)
    End Sub

    ''' <summary>
    ''' Add new p_LoanType to the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be added.</param>
    ''' <param name="transaction">If the insert operation is a part of the transaction then the DbTransaction object to be passed.</param>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    Public Shared Sub Insert(ByVal p_loantype As p_LoanType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim LoanTypeId As Integer = 0
        Insert(p_loantype, transaction, connectionStringName, LoanTypeId)
    End Sub

    ''' <summary>
    ''' Add new p_LoanType to the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be added.</param>
    ''' <param name="transaction">If the insert operation is a part of the transaction then the DbTransaction object to be passed.</param>
    Public Shared Sub Insert(ByVal p_loantype As p_LoanType, ByVal transaction As DbTransaction)
        Dim LoanTypeId As Integer = 0
        Insert(p_loantype, transaction, String.Empty, LoanTypeId)
    End Sub

    ''' <summary>
    ''' Add new p_LoanType to the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be added.</param>
    ''' <param name="transaction">If the insert operation is a part of the transaction then the DbTransaction object to be passed.</param>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    ''' <param name="LoanTypeId">The Stored Procedure OUT parameter.</param>
    Public Shared Sub Insert(ByVal p_loantype As p_LoanType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanTypeId As Integer)
        Dim objectValue As Object
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sCommand As New StringBuilder()

        sCommand.Append("insert into p_LoanType(")

        sCommand.Append("[CreditTypeId], [Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sCommand.Append(") values( ")
        sCommand.AppendFormat("{0}", db.BuildParameterName("CreditTypeId"))
        sCommand.AppendFormat(", {0}", db.BuildParameterName("Code"))
        sCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
        sCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sCommand.Append(")")
        sCommand.Append(" select scope_identity()")

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sCommand.ToString())

        If (p_loantype.CreditTypeId Is Nothing) Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loantype.CreditTypeId
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreditTypeId"), DbType.Int32, objectValue)

        If (p_loantype.Code Is Nothing) Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loantype.Code
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, objectValue)

        If (p_loantype.Name Is Nothing) Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loantype.Name
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, objectValue)

        If (p_loantype.Remarks Is Nothing) Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loantype.Remarks
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, objectValue)

        If (p_loantype.Status Is Nothing) Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loantype.Status
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, objectValue)

        If (p_loantype.CreatedBy Is Nothing) Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loantype.CreatedBy
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

        If (p_loantype.CreatedOn Is Nothing OrElse p_loantype.CreatedOn.Value = DateTime.MinValue) Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loantype.CreatedOn
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

        If (p_loantype.LastModifiedBy Is Nothing) Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loantype.LastModifiedBy
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

        If (p_loantype.LastModifiedOn Is Nothing OrElse p_loantype.LastModifiedOn.Value = DateTime.MinValue) Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loantype.LastModifiedOn
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)


        Try

            If transaction Is Nothing Then
                LoanTypeId = CInt(db.ExecuteScalar(dbCommand))

            Else
                LoanTypeId = CInt(db.ExecuteScalar(dbCommand, transaction))

            End If

        Catch ex As Exception

            Throw ex
        Finally
            'Close the connection if exists
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Update table p_LoanType in the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be updated</param>
    Public Shared Function Update(ByVal p_loantype As p_LoanType) As Integer
        Return Update(p_loantype, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Update table p_LoanType in the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be updated</param>
    ''' <param name="transaction">If the Update operation is a part of the transaction then the transaction object to be passed</param>
    Public Shared Function Update(ByVal p_loantype As p_LoanType, ByVal transaction As DbTransaction) As Integer
        Return Update(p_loantype, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Update table p_LoanType in the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be updated</param>
    ''' <param name="transaction">If the Update operation is a part of the transaction then the transaction object to be passed</param>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    Public Shared Function Update(ByVal p_loantype As p_LoanType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(p_loantype, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Update table p_LoanType in the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be updated</param>
    ''' <param name="criteria">The filter criteria to be used while updating.Leave as null if no criteria.</param>
    Public Shared Function Update(ByVal p_loantype As p_LoanType, ByVal criteria As String) As Integer
        Return Update(p_loantype, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Update table p_LoanType in the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be updated</param>
    ''' <param name="criteria">The filter criteria to be used while updating.Leave as null if no criteria.</param>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    Public Shared Function Update(ByVal p_loantype As p_LoanType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(p_loantype, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Update table p_LoanType in the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be updated</param>
    ''' <param name="criteria">The filter criteria to be used while updating.Leave as null if no criteria.</param>
    ''' <param name="transaction">If the Update operation is a part of the transaction then the transaction object to be passed</param>
    Public Shared Function Update(ByVal p_loantype As p_LoanType, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(p_loantype, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Update table p_LoanType in the database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be updated</param>
    ''' <param name="criteria">The filter criteria to be used while updating.Leave as null if no criteria.</param>
    ''' <param name="transaction">If the Update operation is a part of the transaction then the transaction object to be passed</param>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    Public Shared Function Update(ByVal p_loantype As p_LoanType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'if connectionstring name is blank then connect to db using the default connection string
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sCommand As New StringBuilder

        If (p_loantype.CreditTypeId IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sCommand.ToString()) Then
                sCommand.Append(", ")
            End If

            sCommand.AppendFormat("CreditTypeId = {0}", db.BuildParameterName("CreditTypeId"))

        End If

        If (p_loantype.Code IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sCommand.ToString()) Then
                sCommand.Append(", ")
            End If

            sCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))

        End If

        If (p_loantype.Name IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sCommand.ToString()) Then
                sCommand.Append(", ")
            End If

            sCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))

        End If

        If (p_loantype.Remarks IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sCommand.ToString()) Then
                sCommand.Append(", ")
            End If

            sCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))

        End If

        If (p_loantype.Status IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sCommand.ToString()) Then
                sCommand.Append(", ")
            End If

            sCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))

        End If

        If (p_loantype.CreatedBy IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sCommand.ToString()) Then
                sCommand.Append(", ")
            End If

            sCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        If (p_loantype.CreatedOn IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sCommand.ToString()) Then
                sCommand.Append(", ")
            End If

            sCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If (p_loantype.LastModifiedBy IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sCommand.ToString()) Then
                sCommand.Append(", ")
            End If

            sCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If (p_loantype.LastModifiedOn IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sCommand.ToString()) Then
                sCommand.Append(", ")
            End If

            sCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        If sCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sCommand.AppendFormat("  where  LoanTypeId = {0}", db.BuildParameterName("LoanTypeId"))
        Else
            sCommand.AppendFormat(" where {0}", criteria)
        End If

        sCommand.Insert(0, "update p_LoanType set ")

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sCommand.ToString())

        If (p_loantype.CreditTypeId IsNot Nothing) Then

            If p_loantype.CreditTypeId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditTypeId"), DbType.Int32, p_loantype.CreditTypeId)
            End If

        End If

        If (p_loantype.Code IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.[String], p_loantype.Code)
        End If

        If (p_loantype.Name IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.[String], p_loantype.Name)
        End If

        If (p_loantype.Remarks IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.[String], p_loantype.Remarks)
        End If

        If (p_loantype.Status IsNot Nothing) Then

            If p_loantype.Status.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_loantype.Status)
            End If

        End If

        If (p_loantype.CreatedBy IsNot Nothing) Then

            If p_loantype.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loantype.CreatedBy)
            End If

        End If

        If (p_loantype.CreatedOn IsNot Nothing) Then

            If p_loantype.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loantype.CreatedOn)
            End If

        End If

        If (p_loantype.LastModifiedBy IsNot Nothing) Then

            If p_loantype.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loantype.LastModifiedBy)
            End If

        End If

        If (p_loantype.LastModifiedOn IsNot Nothing) Then

            If p_loantype.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loantype.LastModifiedOn)
            End If

        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, p_loantype.LoanTypeId)
        End If

        Dim rowsAffected As Integer = 0

        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            'Close the connection if exists
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return rowsAffected
    End Function
#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Delete a record from the p_LoanType database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be deleted.</param>
    Public Shared Function Delete(ByVal p_loantype As p_LoanType) As Integer
        Return Delete(p_loantype, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Delete a record from the p_LoanType database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be deleted.</param>
    ''' <param name="transaction">If the Delete operation is a part of the transaction then the transaction object to be passed.</param>
    Public Shared Function Delete(ByVal p_loantype As p_LoanType, ByVal transaction As DbTransaction) As Integer
        Return Delete(p_loantype, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Delete a record from the p_LoanType database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be deleted.</param>
    ''' <param name="transaction">If the Delete operation is a part of the transaction then the transaction object to be passed.</param>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    Public Shared Function Delete(ByVal p_loantype As p_LoanType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(p_loantype, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Delete a record from the p_LoanType database.
    ''' </summary>
    ''' <param name="criteria">The filter criteria to be used while deleting.Leave as nulll if no criteria.</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Delete a record from the p_LoanType database.
    ''' </summary>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    '''  <param name="criteria">The filter criteria to be used while deleting.Leave as nulll if no criteria.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Delete a record from the p_LoanType database.
    ''' </summary>
    ''' <param name="criteria">The filter criteria to be used while deleting.Leave as nulll if no criteria.</param>
    ''' <param name="transaction">If the Delete operation is a part of the transaction then the transaction object to be passed.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Delete a record from the p_LoanType database.
    ''' </summary>
    ''' <param name="p_loantype">The Model object to be deleted.</param>
    ''' <param name="criteria">The filter criteria to be used while deleting.Leave as nulll if no criteria.</param>
    ''' <param name="transaction">If the Delete operation is a part of the transaction then the transaction object to be passed.</param>
    ''' <param name="connectionStringName">The connectionstring to be used.</param>
    Public Shared Function Delete(ByVal p_loantype As p_LoanType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sCommand As New StringBuilder()

        sCommand.AppendFormat("delete from p_LoanType")

        If String.IsNullOrEmpty(criteria) Then
            sCommand.AppendFormat(" where LoanTypeId =  {0}", db.BuildParameterName("LoanTypeId"))
        Else
            sCommand.AppendFormat(" where {0}", criteria)
        End If

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, p_loantype.LoanTypeId)
        End If

        Dim rowsAffected As Integer = 0

        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            'Close the connection if exists
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return rowsAffected
    End Function

#End Region

#Region "Select Methods"
    ''' <summary>
    ''' Retrieves a row from the p_LoanType table by filter criteria.
    ''' </summary>
    ''' <param name="criteria">Filter criteria.Pass String.empty or null to retrieve all the rows</param>
    ''' <param name="connectionStringname">The connectionstring to be used.</param>
    ''' <returns>A generic list containing records as per the filter criteria.</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanType)

        Dim sql As String = "select * from p_LoanType"

        If (Not String.IsNullOrEmpty(criteria)) Then
            sql += (" where " & criteria)
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sql)

            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            'Close the datareader if exists
            If Not dataReader Is Nothing AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves all rows from p_LoanType table. 
    ''' </summary>
    Public Shared Function Retrieve() As List(Of p_LoanType)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a row from the p_LoanType table by filter criteria.
    ''' </summary>
    ''' <param name="criteria">Filter criteria.Pass String.empty or null to retrieve all the rows</param>
    ''' <returns>A generic list containing records as per the filter criteria.</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanType)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Search for a record using its primary key. 
    ''' </summary>
    ''' <param name="loantypeid">The row value of the primary key to be searched.</param>
    ''' <param name="connectionStringname">The connectionstring to be used.</param>
    ''' <returns>A Model object containing search record else returns nothing.</returns>
    Public Shared Function RetrieveByKey(ByVal loantypeid As Integer, ByVal connectionStringName As String) As p_LoanType
        Dim list As List(Of p_LoanType) = Retrieve(String.Format("LoanTypeId = {0}", loantypeid), connectionStringName)

        If list.Count = 0 Then
            Return Nothing
        End If
        Return list(0)
    End Function

    ''' <summary>
    ''' Search for a record using its primary key. 
    ''' </summary>
    ''' <param name="loantypeid">The row value of the primary key to be searched.</param>
    ''' <returns>A Model object containing search record else returns nothing.</returns>
    Public Shared Function RetrieveByKey(ByVal loantypeid As Integer) As p_LoanType
        Dim model As p_LoanType = RetrieveByKey(loantypeid, String.Empty)
        Return model
    End Function

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanType)
        Dim list As New List(Of p_LoanType)
        Dim source As p_LoanType

        While dataReader.Read()
            source = New p_LoanType()


            If Not IsDBNull(dataReader("LoanTypeId")) Then
                source.LoanTypeId = CInt(dataReader("LoanTypeId"))
            End If

            If Not IsDBNull(dataReader("CreditTypeId")) Then
                source.CreditTypeId = CInt(dataReader("CreditTypeId"))
            End If

            If Not IsDBNull(dataReader("Code")) Then
                source.Code = CStr(dataReader("Code"))
            End If

            If Not IsDBNull(dataReader("Name")) Then
                source.Name = CStr(dataReader("Name"))
            End If

            If Not IsDBNull(dataReader("Remarks")) Then
                source.Remarks = CStr(dataReader("Remarks"))
            End If

            If Not IsDBNull(dataReader("Status")) Then
                source.Status = CInt(dataReader("Status"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                source.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                source.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                source.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                source.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            list.Add(source)
        End While

        Return list
    End Function

#End Region

#Region "Custom Methods"

    ''' <summary>
    ''' Converts a DataTable to a list of Model objects.
    ''' </summary>
    ''' <param name="dt">The DataTable to be converted.</param>
    ''' <returns>A generic list containing Model objects.</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanType)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim list As New List(Of p_LoanType)
        Dim source As New p_LoanType()
        Dim dataRow As DataRow
        Dim modelProperties() As System.Reflection.PropertyInfo = source.GetType().GetProperties()
        For rowIndex As Integer = 0 To dt.Rows.Count - 1
            dataRow = dt.Rows(rowIndex)
            source = New p_LoanType()
            For Each propertyInfo As System.Reflection.PropertyInfo In modelProperties
                If Not (dataRow(propertyInfo.Name) Is DBNull.Value) Then
                    propertyInfo.SetValue(source, dataRow(propertyInfo.Name), Nothing)
                Else
                    propertyInfo.SetValue(source, Nothing, Nothing)
                End If
            Next
            list.Add(source)
        Next
        source = Nothing
        modelProperties = Nothing
        Return list
    End Function

    ''' <summary>
    ''' Converts a list of Model objects to a Datatable.
    ''' </summary>
    ''' <param name="p_loantypeList">A generic list containing the objects to be converted.</param>
    ''' <returns>A Datatable containing converted rows of objects..</returns>
    Public Shared Function ToDataTable(ByVal p_loantypeList As List(Of p_LoanType)) As DataTable
        If p_loantypeList.Count = 0 Then
            Return Nothing
        End If

        Dim modelProperties() As System.Reflection.PropertyInfo = p_loantypeList(0).GetType().GetProperties()
        Dim dt As New DataTable()
        Dim dataRow As DataRow
        For counter As Integer = 0 To modelProperties.Length - 1
            'check if the property is a nullable generic property
            If (modelProperties(counter).PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(modelProperties(counter).Name, Type.GetType(modelProperties(counter).PropertyType.ToString().Substring(modelProperties(counter).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(modelProperties(counter).Name, modelProperties(counter).PropertyType))
            End If

        Next
        For counter As Integer = 0 To p_loantypeList.Count - 1
            Dim source As p_LoanType = p_loantypeList(counter)
            dataRow = dt.NewRow()
            For Each propertyInfo As System.Reflection.PropertyInfo In modelProperties
                If (propertyInfo.GetValue(source, Nothing) Is Nothing) Then
                    dataRow(propertyInfo.Name) = DBNull.Value
                Else
                    dataRow(propertyInfo.Name) = propertyInfo.GetValue(source, Nothing)
                End If
            Next
            dt.Rows.Add(dataRow)
        Next

        dataRow = Nothing
        modelProperties = Nothing
        Return dt
    End Function

#End Region

End Class
End Namespace
