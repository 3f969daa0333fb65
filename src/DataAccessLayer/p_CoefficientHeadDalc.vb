#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
#End Region

Namespace DataAccessLayer
''' <summary> 
''' This Class provides a relational database object-oriented wrapper for the p_CoefficientHead table/view.
''' </summary>
Public Class p_CoefficientHeadDalc

#Region "Insert Method"

    ''' <summary>
    ''' Inserts records into the p_CoefficientHead table
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
Public Shared Sub Insert(ByVal p_coefficienthead As p_CoefficientHead)
        ' Every Insert overload forwards to the four-argument version. An empty connection name
        ' selects the default database, and a Nothing transaction runs the command on its own
        ' connection. When the caller passes no id variable, the literal Nothing goes to the ByRef
        ' Integer parameter, so the generated identity is written into a temporary and discarded.
        Insert(p_coefficienthead, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Uses a named connection string with no transaction; the new identity is not returned to the
    ''' caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_coefficienthead As p_CoefficientHead, ByVal connectionStringName As String)
        Insert(p_coefficienthead, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Uses the default connection string and hands the new identity back through the ByRef
    ''' CoefficientHeadId argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_coefficienthead As p_CoefficientHead, ByRef CoefficientHeadId As Integer)
        Insert(p_coefficienthead, Nothing, String.Empty, CoefficientHeadId)
    End Sub

    ''' <summary>
    ''' Combines a named connection string with the ByRef identity output and runs outside any
    ''' transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_coefficienthead As p_CoefficientHead, ByVal connectionStringName As String, ByRef CoefficientHeadId As Integer)
        Insert(p_coefficienthead, Nothing, connectionStringName, CoefficientHeadId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name, and returns
    ''' the new identity through CoefficientHeadId.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_coefficienthead As p_CoefficientHead, ByVal transaction As DbTransaction, ByRef CoefficientHeadId As Integer)
        Insert(p_coefficienthead, transaction, String.Empty, CoefficientHeadId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction against a named connection string; the new identity is
    ''' discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_coefficienthead As p_CoefficientHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(p_coefficienthead, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string; the new identity is
    ''' discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_coefficienthead As p_CoefficientHead, ByVal transaction As DbTransaction)
        Insert(p_coefficienthead, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Inserts records into the p_CoefficientHead table using the specified transaction
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    ''' <param name="transaction">Specified transaction</param>
    Public Shared Sub Insert(ByVal p_coefficienthead As p_CoefficientHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CoefficientHeadId As Integer)
    ' A Nothing or empty connectionStringName falls back to ConfigManager.ConnectionStringName, so
    ' every short overload that passes String.Empty uses that default.
    Dim db As Database 
        If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim query As StringBuilder
        Dim objVal As Object

        query = New StringBuilder()
        ' The column list and the placeholder list built below must stay in the same order,
        ' because the values are matched to the columns by position.
        query.Append("insert into p_CoefficientHead(")
        query.Append("[AnnexId], [Name], [SeqNo], [Remarks], [ConstantId], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        query.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix, such as @ on SQL Server. Each
        ' name built here must match a name passed to AddInParameter below.
        query.AppendFormat("{0}", db.BuildParameterName("AnnexId"))

        query.AppendFormat(", {0}", db.BuildParameterName("Name"))

        query.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))

        query.AppendFormat(", {0}", db.BuildParameterName("Remarks"))

        query.AppendFormat(", {0}", db.BuildParameterName("ConstantId"))

        query.AppendFormat(", {0}", db.BuildParameterName("Status"))

        query.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))

        query.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))

        query.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))

        query.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

        query.Append(")")
        ' scope_identity() returns the identity value generated by this insert in the same scope.
        ' ExecuteScalar reads it as the first column of the first row, and CInt narrows the
        ' numeric result to Integer.
        query.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(query.ToString())
        ' Every column is listed explicitly, so a property left as Nothing is inserted as NULL.
        ' The column's database default is not applied in that case.
        If (p_coefficienthead.AnnexId IsNot Nothing) Then
            objVal = p_coefficienthead.AnnexId
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AnnexId"), DbType.Int32, objVal)

        If (p_coefficienthead.Name IsNot Nothing) Then
            objVal = p_coefficienthead.Name
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, objVal)

        If (p_coefficienthead.SeqNo IsNot Nothing) Then
            objVal = p_coefficienthead.SeqNo
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, objVal)

        If (p_coefficienthead.Remarks IsNot Nothing) Then
            objVal = p_coefficienthead.Remarks
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, objVal)

        If (p_coefficienthead.ConstantId IsNot Nothing) Then
            objVal = p_coefficienthead.ConstantId
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, objVal)

        If (p_coefficienthead.Status IsNot Nothing) Then
            objVal = p_coefficienthead.Status
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, objVal)

        If (p_coefficienthead.CreatedBy IsNot Nothing) Then
            objVal = p_coefficienthead.CreatedBy
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objVal)

        ' A date equal to DateTime.MinValue is treated as unset and stored as NULL. For example, a
        ' CreatedOn left at New DateTime() becomes NULL, while any other date is stored as given.
        If (p_coefficienthead.CreatedOn IsNot Nothing AndAlso p_coefficienthead.CreatedOn.Value <> DateTime.MinValue) Then
            objVal = p_coefficienthead.CreatedOn
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objVal)

        If (p_coefficienthead.LastModifiedBy IsNot Nothing) Then
            objVal = p_coefficienthead.LastModifiedBy
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objVal)

        If (p_coefficienthead.LastModifiedOn IsNot Nothing AndAlso p_coefficienthead.LastModifiedOn.Value <> DateTime.MinValue) Then
            objVal = p_coefficienthead.LastModifiedOn
        Else
            objVal = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objVal)

        Try
            If transaction Is Nothing Then
                ' With no transaction, Enterprise Library opens a connection for this call only.
                ' The identity is assigned to the ByRef argument only when the insert succeeds.
                CoefficientHeadId = CInt(db.ExecuteScalar(dbCommand))
            Else
                CoefficientHeadId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A caller's transaction
            ' owns its connection, and that connection must stay open for later commands and for
            ' the commit or rollback.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region


#Region "Update Method"
    ''' <summary>
    ''' Updates records into the p_CoefficientHead table
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    Public Shared Function Update(ByVal p_coefficienthead As p_CoefficientHead) As Integer
        ' A Nothing criteria makes the core Update match the row by the CoefficientHeadId property
        ' of the passed object.
        Return Update(p_coefficienthead, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates records into the p_CoefficientHead table using the specified transaction
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    ''' <param name="transaction">Specified transaction</param>
    Public Shared Function Update(ByVal p_coefficienthead As p_CoefficientHead, ByVal transaction As DbTransaction) As Integer
        ' Updates by key inside the caller's transaction using the default connection string.
        Return Update(p_coefficienthead, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Updates records into the p_CoefficientHead table using the specified transaction and connection-string-name
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    ''' <param name="transaction">Specified transaction</param>
    ''' <param name="connectionStringName">Specified connection string name</param>
    Public Shared Function Update(ByVal p_coefficienthead As p_CoefficientHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Updates by key inside the caller's transaction using a named connection string.
        Return Update(p_coefficienthead, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates records into the p_CoefficientHead table using the specified criteria
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    ''' <param name="criteria">Specified criteria</param>
    Public Shared Function Update(ByVal p_coefficienthead As p_CoefficientHead, ByVal criteria As String) As Integer
        ' The criteria text becomes the WHERE clause, so the update can touch any number of rows,
        ' and the object's CoefficientHeadId is then ignored.
        Return Update(p_coefficienthead, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' Updates records into the p_CoefficientHead table using the specified criteria
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    ''' <param name="criteria">Specified criteria</param>
    ''' <param name="connectionStringName">Specified connection string name</param>
    Public Shared Function Update(ByVal p_coefficienthead As p_CoefficientHead, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        ' Applies the criteria-based update outside a transaction against a named connection
        ' string.
        Return Update(p_coefficienthead, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates records into the p_CoefficientHead table using the specified criteria and transaction
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    ''' <param name="criteria">Specified criteria</param>
    ''' <param name="transaction">Specified transaction</param>
    Public Shared Function Update(ByVal p_coefficienthead As p_CoefficientHead, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Applies the criteria-based update inside the caller's transaction with the default
        ' connection string.
        Return Update(p_coefficienthead, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates records into the p_CoefficientHead table using the specified criteria, transaction and connection-string-name
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    ''' <param name="criteria">Specified criteria</param>
    ''' <param name="transaction">Specified transaction</param>
    ''' <param name="connectionStringName">Specified connection string name</param>
    Public Shared Function Update(ByVal p_coefficienthead As p_CoefficientHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
    ' An empty connection name falls back to ConfigManager.ConnectionStringName, the same way
    ' Insert does.
    Dim db As Database 
        If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim query As StringBuilder
        query = New StringBuilder()
        ' Only properties that are not Nothing become SET assignments, so Nothing here means leave
        ' the column unchanged, unlike Insert where it writes NULL. A comma is added only after
        ' the builder already holds an assignment. For example, AnnexId = Nothing, Name = "A" and
        ' SeqNo = 3 give "Name = @Name, SeqNo = @SeqNo".
        If (p_coefficienthead.AnnexId IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("AnnexId = {0}", db.BuildParameterName("AnnexId"))
        End If
        If (p_coefficienthead.Name IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If
        If (p_coefficienthead.SeqNo IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
        End If
        If (p_coefficienthead.Remarks IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If (p_coefficienthead.ConstantId IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("ConstantId = {0}", db.BuildParameterName("ConstantId"))
        End If
        If (p_coefficienthead.Status IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If
        If (p_coefficienthead.CreatedBy IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If (p_coefficienthead.CreatedOn IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (p_coefficienthead.LastModifiedBy IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If (p_coefficienthead.LastModifiedOn IsNot Nothing) Then
            If Not String.IsNullOrEmpty(query.ToString()) Then query.Append(", ")
            query.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing there is nothing to set. No statement is sent and 0 is
        ' returned as the count of affected rows.
        If query.Length = 0 Then
            Return 0
        End If

        ' A non-empty criteria is appended verbatim as the WHERE text. Otherwise the row is
        ' matched on CoefficientHeadId, whose parameter is added near the end.
        If String.IsNullOrEmpty(criteria) Then
            query.AppendFormat("  where  CoefficientHeadId = {0}", db.BuildParameterName("CoefficientHeadId"))
        Else
            query.AppendFormat(" where {0}", criteria)
        End If
        ' The UPDATE prefix is inserted only after the SET list is complete. This keeps the empty
        ' check and the comma checks above working on the assignments alone.
        query.Insert(0, "update p_CoefficientHead set ")
        dbCommand = db.GetSqlStringCommand(query.ToString())
        ' Parameters are added under the same not-Nothing tests that built the SET list, so each
        ' placeholder gets exactly one parameter. Because Nothing means skip, Int32.MinValue is
        ' how a caller clears a column: for example, AnnexId = Int32.MinValue becomes SET AnnexId
        ' = NULL.
        If (p_coefficienthead.AnnexId IsNot Nothing) Then
            If p_coefficienthead.AnnexId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AnnexId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AnnexId"), DbType.Int32, p_coefficienthead.AnnexId)
            End If
        End If
        ' String columns have no clearing sentinel, so an empty string is written as an empty
        ' string, not NULL.
        If (p_coefficienthead.Name IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_coefficienthead.Name)
        End If
        If (p_coefficienthead.SeqNo IsNot Nothing) Then
            If p_coefficienthead.SeqNo = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_coefficienthead.SeqNo)
            End If
        End If
        If (p_coefficienthead.Remarks IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_coefficienthead.Remarks)
        End If
        If (p_coefficienthead.ConstantId IsNot Nothing) Then
            If p_coefficienthead.ConstantId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, p_coefficienthead.ConstantId)
            End If
        End If
        If (p_coefficienthead.Status IsNot Nothing) Then
            If p_coefficienthead.Status = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_coefficienthead.Status)
            End If
        End If
        If (p_coefficienthead.CreatedBy IsNot Nothing) Then
            If p_coefficienthead.CreatedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_coefficienthead.CreatedBy)
            End If
        End If
        ' Date columns use DateTime.MinValue as their sentinel: it is written as NULL, and any
        ' other date is stored as given.
        If (p_coefficienthead.CreatedOn IsNot Nothing) Then
            If p_coefficienthead.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_coefficienthead.CreatedOn)
            End If
        End If
        If (p_coefficienthead.LastModifiedBy IsNot Nothing) Then
            If p_coefficienthead.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_coefficienthead.LastModifiedBy)
            End If
        End If
        If (p_coefficienthead.LastModifiedOn IsNot Nothing) Then
            If p_coefficienthead.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_coefficienthead.LastModifiedOn)
            End If
        End If
        ' The key parameter is added only when the WHERE clause built above refers to it. With a
        ' criteria, CoefficientHeadId on the object is not read at all.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientHeadId"), DbType.Int32, p_coefficienthead.CoefficientHeadId)
        End If
        Try
            If transaction Is Nothing Then
                ' Returns the number of rows the database reports as changed. This is 0 when no
                ' row matches the key or criteria.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no transaction was given; a
            ' caller's transaction keeps its connection open.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region


#Region "Delete Methods"
    ''' <summary>
    ''' Deletes a record from the p_CoefficientHead table by a composite primary key
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    Public Shared Function Delete(ByVal p_coefficienthead As p_CoefficientHead) As Integer

        ' A Nothing criteria deletes the single row whose CoefficientHeadId equals the object's
        ' key.
        Return Delete(p_coefficienthead, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the p_CoefficientHead table by a composite primary key using the specified transaction
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    ''' <param name="transaction">Specified transaction</param>
    Public Shared Function Delete(ByVal p_coefficienthead As p_CoefficientHead, ByVal transaction As DbTransaction) As Integer
        ' Deletes by key inside the caller's transaction with the default connection string.
        Return Delete(p_coefficienthead, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Deletes a record from the p_CoefficientHead table by a composite primary key using the specified transaction and connection-string-name
    ''' </summary>
    ''' <param name="p_coefficienthead">Instance of p_CoefficientHead type</param>
    ''' <param name="transaction">Specified transaction</param>
    ''' <param name="connectionStringName">Specified connection string name</param>
    Public Shared Function Delete(ByVal p_coefficienthead As p_CoefficientHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Deletes by key inside the caller's transaction against a named connection string.
        Return Delete(p_coefficienthead, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes records from the p_CoefficientHead table by a criteria
    ''' </summary>
    ''' <param name="criteria">Specified criteria</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' The criteria-only overloads pass Nothing for the object, because the core method reads
        ' the object's key only when criteria is empty. These overloads therefore need a non-empty
        ' criteria.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes records from the p_CoefficientHead table by a criteria using the specified connection-string-name
    ''' </summary>
    ''' <param name="criteria">Specified criteria</param>
    ''' <param name="connectionStringName">Specified connection string name</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        ' Deletes by criteria outside a transaction against a named connection string.
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes records from the p_CoefficientHead table by a criteria using the specified transaction
    ''' </summary>
    ''' <param name="criteria">Specified criteria</param>
    ''' <param name="transaction">Specified transaction</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Deletes by criteria inside the caller's transaction with the default connection string.
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes records from the p_CoefficientHead table by a criteria using the specified transaction and connection-string-name
    ''' </summary>
    ''' <param name="criteria">Specified criteria</param>
    ''' <param name="transaction">Specified transaction</param>
    ''' <param name="connectionStringName">Specified connection string name</param>
    Public Shared Function Delete(ByVal p_coefficienthead As p_CoefficientHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' The connection name falls back to ConfigManager.ConnectionStringName when it is empty,
        ' as in Insert and Update.
        Dim db As Database 
        If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim query As StringBuilder
        query = New StringBuilder()

        query.AppendFormat("delete from p_CoefficientHead")
        If String.IsNullOrEmpty(criteria) Then
            ' The key placeholder and the parameter added at the next check are tied to the same
            ' empty-criteria test, so they are always added together.
            query.AppendFormat(" where CoefficientHeadId =  {0}", db.BuildParameterName("CoefficientHeadId"))
        Else
            ' A non-empty criteria is used verbatim as the WHERE text and can match many rows.
            query.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(query.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientHeadId"), DbType.Int32, p_coefficienthead.CoefficientHeadId)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the number of rows deleted, which is 0 when nothing matched.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no transaction was given; a
            ' caller's transaction keeps its connection open.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region


#Region "Retrieve Methods"
    ''' <summary>
    ''' Retrieves records from the p_CoefficientHead table by a criteria using the specified connection string name
    ''' </summary>
    ''' <param name="criteria">Specified criteria</param>
    ''' <param name="connectionStringName">Specified connection string name</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_CoefficientHead)
        ' Selects all columns, because BuildList reads each field by column name.
        Dim query As String = "select * from p_CoefficientHead"

        ' The criteria is appended as raw SQL without parameters; empty or Nothing criteria
        ' returns the whole table.
        If Not String.IsNullOrEmpty(criteria) Then
            query += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
           db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim reader As DbDataReader = Nothing
        Try
            ' Enterprise Library's ExecuteReader returns an IDataReader, and it is cast to
            ' DbDataReader so that it can be passed to BuildList.
            reader = DirectCast(db.ExecuteReader(CommandType.Text, query), DbDataReader)
            ' BuildList reads every row into the list before the Finally block runs, so closing
            ' the reader there does not cut the result short.
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed whether BuildList succeeds or throws. It stays Nothing if
            ' ExecuteReader itself failed, which the check here allows for.
            If reader IsNot Nothing Then
                If Not reader.IsClosed Then
                    reader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves records from the p_CoefficientHead table
    ''' </summary>
    Public Shared Function Retrieve() As List(Of p_CoefficientHead)
        ' Returns every row of the table from the default connection string.
        Return Retrieve(String.Empty, String.Empty)
    End Function
    ''' <summary>
    ''' Retrieves records from the p_CoefficientHead table by a criteria
    ''' </summary>
    ''' <param name="criteria">Specified criteria</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_CoefficientHead)
        ' Filters by the raw criteria using the default connection string.
        Return Retrieve(criteria, String.Empty)
    End Function
#End Region


#Region "Retrieve By Key Methods"
    ''' <summary>
    ''' Retrieves records from the p_CoefficientHead table by a composite primary key
    ''' </summary>
    ''' <param name="coefficientheadid">primary key</param>
    Public Shared Function RetrieveByKey(ByVal coefficientheadid As Integer, ByVal connectionStringName As String) As p_CoefficientHead
        ' The Integer key is formatted into a criteria string; for example, 42 gives
        ' "CoefficientHeadId = 42". Only the first returned row is used, and Nothing is returned
        ' when no row matches.
        Dim ret = Retrieve(String.Format("CoefficientHeadId = {0}", coefficientheadid), connectionStringName)
        If ret.Count = 0 Then
            Return Nothing
        Else
            Return ret(0)
        End If
    End Function

    ''' <summary>
    ''' Retrieves records from the p_CoefficientHead table by a composite primary key
    ''' </summary>
    ''' <param name="coefficientheadid">primary key</param>
    Public Shared Function RetrieveByKey(ByVal coefficientheadid As Integer) As p_CoefficientHead
        ' Looks up a single row by key using the default connection string.
        Return RetrieveByKey(coefficientheadid, String.Empty)
    End Function
#End Region


#Region "Utilities"

    ''' <summary>
    ''' Builds one new p_CoefficientHead per row. A DBNull column skips the assignment, so that
    ''' property keeps whatever value a new object starts with. CInt, CStr and CDate convert the
    ''' provider's values, and a column missing from the result raises an error on lookup by name.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_CoefficientHead)
        Dim p_coefficientheadList As New List(Of p_CoefficientHead)()
        Dim p_coefficienthead As p_CoefficientHead
        While dataReader.Read()
            p_coefficienthead = New p_CoefficientHead()
            If Not IsDBNull(dataReader("CoefficientHeadId")) Then
                p_coefficienthead.CoefficientHeadId = CInt(dataReader("CoefficientHeadId"))
            End If

            If Not IsDBNull(dataReader("AnnexId")) Then
                p_coefficienthead.AnnexId = CInt(dataReader("AnnexId"))
            End If

            If Not IsDBNull(dataReader("Name")) Then
                p_coefficienthead.Name = CStr(dataReader("Name"))
            End If

            If Not IsDBNull(dataReader("SeqNo")) Then
                p_coefficienthead.SeqNo = CInt(dataReader("SeqNo"))
            End If

            If Not IsDBNull(dataReader("Remarks")) Then
                p_coefficienthead.Remarks = CStr(dataReader("Remarks"))
            End If

            If Not IsDBNull(dataReader("ConstantId")) Then
                p_coefficienthead.ConstantId = CInt(dataReader("ConstantId"))
            End If

            If Not IsDBNull(dataReader("Status")) Then
                p_coefficienthead.Status = CInt(dataReader("Status"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                p_coefficienthead.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                p_coefficienthead.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                p_coefficienthead.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                p_coefficienthead.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            p_coefficientheadList.Add(p_coefficienthead)
        End While
        Return p_coefficientheadList
    End Function


    '''<summary>
    '''  Converts DataTable into List of p_CoefficientHead objects
    ''' </summary>
    ''' <param name="dt">DataTable</param>
    ''' <returns>List of p_CoefficientHead</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_CoefficientHead)
        ' An empty table returns Nothing, not an empty list, so callers must check for Nothing
        ' before using the result.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim listToReturn As New List(Of p_CoefficientHead)()
        Dim p_coefficientheadObj As New p_CoefficientHead()
        ' The property list is read once by reflection and reused for every row. Each public
        ' property must have a column of the same name, because the DataRow indexer throws when a
        ' column is missing.
        Dim propertyInfo() As PropertyInfo = p_coefficientheadObj.[GetType]().GetProperties()
        Dim p_coefficientheadRow As DataRow
        For Each p_coefficientheadRow In dt.Rows
            p_coefficientheadObj = New p_CoefficientHead()
            For Each prop As PropertyInfo In propertyInfo
                ' A DBNull cell sets the property to Nothing. Any other cell value is passed to
                ' SetValue as it is, so its type must fit the property type.
                If p_coefficientheadRow(prop.Name) Is DBNull.Value Then
                    prop.SetValue(p_coefficientheadObj, Nothing, Nothing)
                Else
                    prop.SetValue(p_coefficientheadObj, p_coefficientheadRow(prop.Name), Nothing)
                End If
            Next
            listToReturn.Add(p_coefficientheadObj)
        Next
        p_coefficientheadObj = Nothing
        propertyInfo = Nothing
        Return listToReturn
    End Function

    '''<summary>
    '''  Converts List of p_CoefficientHead Object to DataTable
    ''' </summary>
    ''' <param name="p_coefficientheadList">List of p_CoefficientHead</param>
    ''' <returns>DataTable</returns>
    Public Shared Function ToDataTable(ByVal p_coefficientheadList As List(Of p_CoefficientHead)) As DataTable
        ' An empty list returns Nothing, not an empty DataTable. The columns are taken from the
        ' type of the first element.
        If p_coefficientheadList.Count = 0 Then
            Return Nothing
        End If
        Dim propertyInfo() As PropertyInfo = p_coefficientheadList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim p_coefficientheadRow As DataRow
        Dim count As Integer = 0
        While count < propertyInfo.Length
            Dim prop As PropertyInfo = propertyInfo(count)
            ' DataColumn cannot use Nullable(Of T) as its type, so the underlying type is taken
            ' from the type's name. For example, "System.Nullable`1[System.Int32]" is cut at "["
            ' and stripped of brackets to give "System.Int32", which Type.GetType resolves with
            ' throwOnError False and ignoreCase True.
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
            count += 1
        End While
        count = 0
        ' Each object becomes one row, filled in the same order as the property list.
        Do While count < p_coefficientheadList.Count
            Dim p_coefficientheadObj As p_CoefficientHead = p_coefficientheadList(count)
            p_coefficientheadRow = dt.NewRow()
            For Each prop As PropertyInfo In propertyInfo
                ' Nothing values become DBNull.Value, since a DataRow stores missing values as
                ' DBNull.
                If prop.GetValue(p_coefficientheadObj, Nothing) Is Nothing Then
                    p_coefficientheadRow(prop.Name) = DBNull.Value
                Else
                    p_coefficientheadRow(prop.Name) = prop.GetValue(p_coefficientheadObj, Nothing)
                End If
            Next

            dt.Rows.Add(p_coefficientheadRow)
            count += 1
        Loop
        p_coefficientheadRow = Nothing
        propertyInfo = Nothing
        Return dt
    End Function
#End Region


End Class
End Namespace
