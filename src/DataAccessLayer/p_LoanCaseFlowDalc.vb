Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common


Namespace DataAccessLayer
''' <summary>
''' Maps rows of the p_LoanCaseFlow table to and from the Pelravia.Bank.Model.p_LoanCaseFlow entity
''' using Enterprise Library's Database class. Each group of overloads fills in defaults (no
''' transaction, empty criteria, the configured connection name) and forwards to one full-parameter
''' method. That method resolves the Database, builds parameterized SQL text, executes it, and
''' closes the connection itself only when the caller supplied no transaction. Writes go through
''' Insert, Update and Delete; reads go through Retrieve, which passes an open reader to the private
''' BuildList mapper. ToListOfObjects and ToDataTable convert between entity lists and DataTables by
''' reflecting over the entity's public properties instead of naming columns. Every method is Shared
''' and creates its own Database, so no state is shared between calls.
''' </summary>
Public Class p_LoanCaseFlowDalc

    #Region "Insert Method"
    ''' <summary>
    ''' Uses the configured connection and no transaction; a literal 0 is passed in place of the
    ''' ByRef identity, so the new LoanCaseFlowId is not returned to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow)
        Insert(p_loancaseflow, Nothing, String.Empty, 0)
    End Sub
    ''' <summary>
    ''' A non-empty connection string name selects that configuration entry instead of the default
    ''' one.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal connectionStringName As String)
        Insert(p_loancaseflow, Nothing, connectionStringName, 0)
    End Sub
    ''' <summary>
    ''' Forwards the caller's own variable ByRef, so after the call it holds the identity value read
    ''' back from scope_identity().
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByRef LoanCaseFlowId As Integer)
        Insert(p_loancaseflow, Nothing, String.Empty, LoanCaseFlowId)
    End Sub
    Public Shared Sub Insert(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal connectionStringName As String, ByRef LoanCaseFlowId As Integer)
        Insert(p_loancaseflow, Nothing, connectionStringName, LoanCaseFlowId)
    End Sub
    'Transaction
    Public Shared Sub Insert(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal transaction As DbTransaction, ByRef LoanCaseFlowId As Integer)
        Insert(p_loancaseflow, transaction, String.Empty, LoanCaseFlowId)
    End Sub
    ''' <summary>
    ''' The DbTransaction overloads run the insert on the transaction's connection and leave closing
    ''' that connection to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(p_loancaseflow, transaction, connectionStringName, 0)
    End Sub
    Public Shared Sub Insert(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal transaction As DbTransaction)
        Insert(p_loancaseflow, transaction, String.Empty, 0)
    End Sub
    ''' <summary>
    ''' Every column except LoanCaseFlowId is always listed, so a property that is Nothing is
    ''' written as NULL rather than left to a column default. The INSERT and a trailing select
    ''' scope_identity() go in one batch, so the scalar read back is the identity created by this
    ''' statement in the same scope; CInt turns the numeric it returns into LoanCaseFlowId.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanCaseFlowId As Integer)
        Dim db As Database

        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; Update,
        ' Delete and Retrieve repeat the same choice.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sql As New StringBuilder
        sql.Append("insert into p_LoanCaseFlow(")

        sql.Append("[LoanCaseId], [CommitteeId], [AppraisalTypeId], [TransactionDate], [GrpId], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [SeqNo]")


        sql.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix (on SQL Server, LoanCaseId
        ' becomes @LoanCaseId). AddInParameter below uses the same call, so the placeholder text
        ' and the parameter names always match.
        sql.AppendFormat("{0}", db.BuildParameterName("LoanCaseId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CommitteeId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("AppraisalTypeId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
        sql.AppendFormat(",{0}", db.BuildParameterName("GrpId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Status"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("SeqNo"))

        sql.Append(")")


        ' Appended after the closing parenthesis of the values list, so the command reads "insert
        ' into p_LoanCaseFlow(...) values(...) select scope_identity()" as one batch.
        sql.Append(" select scope_identity()")

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())
        ' objectValue is reused for every column, but both branches reassign it before each
        ' AddInParameter, so no earlier column's value carries into the next.
        Dim objectValue As Object
        ' Integer fields are checked only for Nothing here, so an Int32.MinValue is stored as that
        ' number, whereas Update turns it into NULL.
        If (p_loancaseflow.LoanCaseId IsNot Nothing) Then
            objectValue = p_loancaseflow.LoanCaseId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseId"), DbType.Int32, objectValue)
        If (p_loancaseflow.CommitteeId IsNot Nothing) Then
            objectValue = p_loancaseflow.CommitteeId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, objectValue)
        If (p_loancaseflow.AppraisalTypeId IsNot Nothing) Then
            objectValue = p_loancaseflow.AppraisalTypeId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalTypeId"), DbType.Int32, objectValue)
        ' A date is stored only when it has a value other than DateTime.MinValue; MinValue is
        ' treated as "no date" and sent as DBNull.Value, the same as Nothing.
        If (p_loancaseflow.TransactionDate IsNot Nothing AndAlso p_loancaseflow.TransactionDate.Value <> DateTime.MinValue) Then
            objectValue = p_loancaseflow.TransactionDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, objectValue)
        If (p_loancaseflow.GrpId IsNot Nothing) Then
            objectValue = p_loancaseflow.GrpId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("GrpId"), DbType.Int32, objectValue)
        If (p_loancaseflow.Remarks IsNot Nothing) Then
            objectValue = p_loancaseflow.Remarks
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, objectValue)
        If (p_loancaseflow.Status IsNot Nothing) Then
            objectValue = p_loancaseflow.Status
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, objectValue)
        If (p_loancaseflow.CreatedBy IsNot Nothing) Then
            objectValue = p_loancaseflow.CreatedBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
        If (p_loancaseflow.CreatedOn IsNot Nothing AndAlso p_loancaseflow.CreatedOn.Value <> DateTime.MinValue) Then
            objectValue = p_loancaseflow.CreatedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
        If (p_loancaseflow.LastModifiedBy IsNot Nothing) Then
            objectValue = p_loancaseflow.LastModifiedBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
        If (p_loancaseflow.LastModifiedOn IsNot Nothing AndAlso p_loancaseflow.LastModifiedOn.Value <> DateTime.MinValue) Then
            objectValue = p_loancaseflow.LastModifiedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
        If (p_loancaseflow.SeqNo IsNot Nothing) Then
            objectValue = p_loancaseflow.SeqNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, objectValue)
        ' Without a transaction, ExecuteScalar runs on a connection the Database obtains for this
        ' call; with one, the command runs on the transaction's connection.
        Try
            If transaction Is Nothing Then
                LoanCaseFlowId = CInt(db.ExecuteScalar(dbCommand))
            Else
                LoanCaseFlowId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it; a transaction's connection
            ' stays open so later commands and the commit or rollback can use it.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub
    #End Region

#Region "Update Method"
    ''' <summary>
    ''' The overloads without criteria update the single row whose LoanCaseFlowId equals the
    ''' entity's key.
    ''' </summary>
    Public Shared Function Update(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow) As Integer
        Update = Update(p_loancaseflow, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal transaction As DbTransaction) As Integer
        Update = Update(p_loancaseflow, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Update = Update(p_loancaseflow, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' A criteria string replaces the key filter and may match many rows. It is appended verbatim
    ''' after "where", so it must be a complete SQL condition on p_LoanCaseFlow columns, and the
    ''' entity's LoanCaseFlowId is then ignored.
    ''' </summary>
    Public Shared Function Update(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal criteria As String) As Integer
        Update = Update(p_loancaseflow, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Update = Update(p_loancaseflow, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Update(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Update = Update(p_loancaseflow, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        Dim dbCommand As DbCommand
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sql As New StringBuilder

        If p_loancaseflow.LoanCaseId IsNot Nothing Then
            ' A comma goes before every assignment except the first, detected by whether anything
            ' has been written to sql yet.
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LoanCaseId = {0}", db.BuildParameterName("LoanCaseId"))
        End If
        If p_loancaseflow.CommitteeId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CommitteeId = {0}", db.BuildParameterName("CommitteeId"))
        End If
        If p_loancaseflow.AppraisalTypeId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("AppraisalTypeId = {0}", db.BuildParameterName("AppraisalTypeId"))
        End If
        If p_loancaseflow.TransactionDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
        End If
        If p_loancaseflow.GrpId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("GrpId = {0}", db.BuildParameterName("GrpId"))
        End If
        If p_loancaseflow.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If p_loancaseflow.Status IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If
        If p_loancaseflow.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If p_loancaseflow.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If p_loancaseflow.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If p_loancaseflow.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If p_loancaseflow.SeqNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
        End If

        ' No non-Nothing property means there is nothing to set, so the method returns 0 without
        ' any database call instead of running an UPDATE with an empty SET list.
        If sql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  LoanCaseFlowId = {0}", db.BuildParameterName("LoanCaseFlowId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set" prefix is inserted at position 0 only now, because the emptiness
        ' checks above rely on sql holding just the assignments.
        sql.Insert(0, "update p_LoanCaseFlow set ")
        dbCommand = db.GetSqlStringCommand(sql.ToString())
        ' Parameters are added under the same conditions as the SET entries, so each placeholder
        ' in the text gets exactly one matching parameter.
        If p_loancaseflow.LoanCaseId IsNot Nothing Then
            If p_loancaseflow.LoanCaseId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseId"), DbType.Int32, p_loancaseflow.LoanCaseId)
            End If
        End If
        If p_loancaseflow.CommitteeId IsNot Nothing Then
            If p_loancaseflow.CommitteeId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, p_loancaseflow.CommitteeId)
            End If
        End If
        If p_loancaseflow.AppraisalTypeId IsNot Nothing Then
            If p_loancaseflow.AppraisalTypeId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalTypeId"), DbType.Int32, p_loancaseflow.AppraisalTypeId)
            End If
        End If
        If p_loancaseflow.TransactionDate IsNot Nothing Then
            If p_loancaseflow.TransactionDate = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, p_loancaseflow.TransactionDate)
            End If
        End If
        If p_loancaseflow.GrpId IsNot Nothing Then
            If p_loancaseflow.GrpId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GrpId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("GrpId"), DbType.Int32, p_loancaseflow.GrpId)
            End If
        End If
        ' Remarks has no sentinel: any string that is not Nothing, including an empty one, is
        ' written as given, so Update cannot set this column to NULL.
        If p_loancaseflow.Remarks IsNot Nothing Then

            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_loancaseflow.Remarks)
        End If
        If p_loancaseflow.Status IsNot Nothing Then
            If p_loancaseflow.Status = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_loancaseflow.Status)
            End If
        End If
        If p_loancaseflow.CreatedBy IsNot Nothing Then
            If p_loancaseflow.CreatedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loancaseflow.CreatedBy)
            End If
        End If
        If p_loancaseflow.CreatedOn IsNot Nothing Then
            If p_loancaseflow.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loancaseflow.CreatedOn)
            End If
        End If
        If p_loancaseflow.LastModifiedBy IsNot Nothing Then
            If p_loancaseflow.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loancaseflow.LastModifiedBy)
            End If
        End If
        If p_loancaseflow.LastModifiedOn IsNot Nothing Then
            If p_loancaseflow.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loancaseflow.LastModifiedOn)
            End If
        End If
        If p_loancaseflow.SeqNo IsNot Nothing Then
            If p_loancaseflow.SeqNo = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_loancaseflow.SeqNo)
            End If
        End If
            ' The key parameter is added only on the default path, matching the where clause
            ' chosen earlier; custom criteria text has no LoanCaseFlowId placeholder.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseFlowId"), DbType.Int32, p_loancaseflow.LoanCaseFlowId)
            End If
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the UPDATE touched, which becomes the
                ' result; 0 means no row matched.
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

#Region "Delete Method"
    ''' <summary>
    ''' The entity overloads delete by the entity's LoanCaseFlowId; no other property of the entity
    ''' is read.
    ''' </summary>
    Public Shared Function Delete(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow) As Integer
        Delete = Delete(p_loancaseflow, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(p_loancaseflow, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Delete(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Delete = Delete(p_loancaseflow, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria overloads pass Nothing for the entity and delete every row matching the
    ''' condition, which is appended verbatim after "where".
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    Public Shared Function Delete(ByVal p_loancaseflow As Pelravia.Bank.Model.p_LoanCaseFlow, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        Dim dbCommand As DbCommand
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sql As New System.Text.StringBuilder
        sql.AppendFormat("delete from p_LoanCaseFlow")
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where LoanCaseFlowId =  {0}", db.BuildParameterName("LoanCaseFlowId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sql.ToString())
        If String.IsNullOrEmpty(criteria) Then
            ' On the key path the entity supplies the only parameter, its LoanCaseFlowId.
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseFlowId"), DbType.Int32, p_loancaseflow.LoanCaseFlowId)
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
            ' As in Insert and Update, only a connection this method owns is closed; a caller's
            ' transaction keeps its connection.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "Retrieve - Public Methods"
    ''' <summary>
    ''' Without criteria, every row of the table is returned. The condition is appended after
    ''' "where" as given, so any string values inside it must carry their own SQL quoting.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.p_LoanCaseFlow)
        Dim sql As String = "select * from p_LoanCaseFlow"
        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' BuildList reads every row before its list is returned, so the reader can be closed
            ' in Finally whether mapping succeeds or throws.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), IDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.p_LoanCaseFlow)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.p_LoanCaseFlow)
        Retrieve = Retrieve(criteria, String.Empty)
    End Function
    ''' <summary>
    ''' Calls Retrieve with a condition built from the integer; for id 42 the query is "select *
    ''' from p_LoanCaseFlow where LoanCaseFlowId = 42". Returns Nothing when no row matches,
    ''' otherwise the first row.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal loancaseflowid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.p_LoanCaseFlow
        Dim objp_LoanCaseFlowList As List(Of Pelravia.Bank.Model.p_LoanCaseFlow) = Retrieve(String.Format("LoanCaseFlowId = {0}", loancaseflowid), connectionStringName)
        If objp_LoanCaseFlowList.Count = 0 Then
            Return Nothing
        End If
        Return objp_LoanCaseFlowList(0)
    End Function
    Public Shared Function RetrieveByKey(ByVal loancaseflowid As Integer) As Pelravia.Bank.Model.p_LoanCaseFlow
        RetrieveByKey = RetrieveByKey(loancaseflowid, String.Empty)
    End Function

#End Region

#Region "Retrieve - Private Methods"
    ''' <summary>
    ''' Reads the reader forward once and creates one entity per row. Columns are looked up by name,
    ''' so the reader must expose all thirteen columns used here; "select * from p_LoanCaseFlow" in
    ''' Retrieve supplies them. A column that is DBNull leaves its property as the new entity set
    ''' it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.p_LoanCaseFlow)
        Dim p_LoanCaseFlowList As New List(Of Pelravia.Bank.Model.p_LoanCaseFlow)()
        While dataReader.Read()
            Dim objp_LoanCaseFlow As New Pelravia.Bank.Model.p_LoanCaseFlow
            ' Each column is tested with IsDBNull before its CType, because CType cannot convert
            ' DBNull.Value to Integer, DateTime or String.
            If Not IsDBNull(dataReader("LoanCaseFlowId")) Then
                objp_LoanCaseFlow.LoanCaseFlowId = CType(dataReader("LoanCaseFlowId"), Integer)
            End If
            If Not IsDBNull(dataReader("LoanCaseId")) Then
                objp_LoanCaseFlow.LoanCaseId = CType(dataReader("LoanCaseId"), Integer)
            End If
            If Not IsDBNull(dataReader("CommitteeId")) Then
                objp_LoanCaseFlow.CommitteeId = CType(dataReader("CommitteeId"), Integer)
            End If
            If Not IsDBNull(dataReader("AppraisalTypeId")) Then
                objp_LoanCaseFlow.AppraisalTypeId = CType(dataReader("AppraisalTypeId"), Integer)
            End If
            If Not IsDBNull(dataReader("TransactionDate")) Then
                objp_LoanCaseFlow.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
            End If
            If Not IsDBNull(dataReader("GrpId")) Then
                objp_LoanCaseFlow.GrpId = CType(dataReader("GrpId"), Integer)
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                objp_LoanCaseFlow.Remarks = CType(dataReader("Remarks"), String)
            End If
            If Not IsDBNull(dataReader("Status")) Then
                objp_LoanCaseFlow.Status = CType(dataReader("Status"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                objp_LoanCaseFlow.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                objp_LoanCaseFlow.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                objp_LoanCaseFlow.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                objp_LoanCaseFlow.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("SeqNo")) Then
                objp_LoanCaseFlow.SeqNo = CType(dataReader("SeqNo"), Integer)
            End If
            p_LoanCaseFlowList.Add(objp_LoanCaseFlow)
        End While
        Return p_LoanCaseFlowList
    End Function
#End Region

    ''' <summary>
    ''' Converts DataTable rows to entities by reflection, filling each public property of the
    ''' entity from the column with the same name. An empty table returns Nothing, not an empty
    ''' list. Every property needs a matching column or dr.Item throws. Values are assigned without
    ''' conversion, so each column's type must be assignable to its property's type.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.p_LoanCaseFlow)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim p_LoanCaseFlowList As New List(Of Pelravia.Bank.Model.p_LoanCaseFlow)
        Dim p_LoanCaseFlowObj As New Pelravia.Bank.Model.p_LoanCaseFlow
        ' The property array is read once from a throwaway instance and reused for every row; a
        ' new entity is created per row, so list entries never share an object.
        Dim properties() As System.Reflection.PropertyInfo = p_LoanCaseFlowObj.GetType.GetProperties()
        Dim dr As DataRow
        For i As Int32 = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            p_LoanCaseFlowObj = New Pelravia.Bank.Model.p_LoanCaseFlow()
            For Each currentPropertyInfo As System.Reflection.PropertyInfo In properties
                ' A DBNull cell is passed to SetValue as Nothing instead of as DBNull.Value.
                If dr.Item(currentPropertyInfo.Name) Is DBNull.Value Then
                    currentPropertyInfo.SetValue(p_LoanCaseFlowObj, Nothing, Nothing)
                Else
                    currentPropertyInfo.SetValue(p_LoanCaseFlowObj, dr.Item(currentPropertyInfo.Name), Nothing)
                End If
            Next
            p_LoanCaseFlowList.Add(p_LoanCaseFlowObj)
        Next
        p_LoanCaseFlowObj = Nothing
        properties = Nothing
        Return p_LoanCaseFlowList
    End Function
    ''' <summary>
    ''' The reverse of ToListOfObjects: it makes one column per public property of the first item
    ''' and one row per item. An empty list returns Nothing instead of an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_loancaseflowList As List(Of Pelravia.Bank.Model.p_LoanCaseFlow)) As DataTable
        If p_loancaseflowList.Count = 0 Then Return Nothing
        Dim currentPropertyInfo As System.Reflection.PropertyInfo
        Dim properties() As System.Reflection.PropertyInfo = p_loancaseflowList.Item(0).GetType.GetProperties()
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim i As Int32 = 0
        While i < properties.Length
            currentPropertyInfo = properties(i)
            ' DataColumn does not accept a Nullable type, so the type argument is taken from the
            ' type's name. "System.Nullable`1[System.Int32]" is cut at "[" to "[System.Int32]",
            ' and removing the brackets leaves "System.Int32". Type.GetType then resolves that
            ' name without throwing and ignoring case, giving an Int32 column.
            If currentPropertyInfo.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(currentPropertyInfo.Name, Type.GetType(currentPropertyInfo.PropertyType.ToString().Substring(currentPropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(currentPropertyInfo.Name, currentPropertyInfo.PropertyType))
            End If
            i = i + 1
        End While
        i = 0
        While i < p_loancaseflowList.Count
            Dim item As Pelravia.Bank.Model.p_LoanCaseFlow
            item = p_loancaseflowList.Item(i)
            dr = dt.NewRow()
            For Each currentPropertyInfo In properties
                ' A property value of Nothing is stored as DBNull.Value, so properties without a
                ' value become null cells in the row.
                If currentPropertyInfo.GetValue(item, Nothing) Is Nothing Then
                    dr.Item(currentPropertyInfo.Name) = DBNull.Value
                Else
                    dr.Item(currentPropertyInfo.Name) = currentPropertyInfo.GetValue(item, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            i = i + 1
        End While
        dr = Nothing
        properties = Nothing
        Return dt
    End Function
End Class
End Namespace
