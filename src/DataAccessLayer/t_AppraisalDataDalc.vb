' Reads and writes rows of the t_AppraisalData table for t_AppraisalData model objects, using
' Enterprise Library Database commands built as SQL text. Every public Insert, Update and Delete
' overload forwards to one full overload that takes the object, optional WHERE criteria, an
' optional DbTransaction and a connection string name; an empty name selects
' ConfigManager.ConnectionStringName. Retrieve and RetrieveByKey run select * and map each reader
' row to an object through BuildList. ToListOfObjects and ToDataTable convert between lists and
' DataTables by matching column names to property names through reflection. The class has no
' fields, and each call creates its own Database object.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
#Region "t_AppraisalDataDalc Class"
''' <summary>
''' This class is designed to handle the operations against the t_AppraisalData table.
''' </summary>
Public Class t_AppraisalDataDalc
    ''' <summary>
    ''' The Insert overloads without a ByRef id keep the new key in a local that is discarded after
    ''' the call, so callers that need the generated AppraisalDataId must use an overload that takes
    ''' it ByRef.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_appraisaldata As t_AppraisalData)
        Dim t_appraisaldataId As Integer = 0
        Insert(t_appraisaldata, Nothing, String.Empty, t_appraisaldataId)
    End Sub
    Public Shared Sub Insert(ByVal t_appraisaldata As t_AppraisalData, ByVal connectionStringName As String)
        Dim t_appraisaldataId As Integer = 0
        Insert(t_appraisaldata, Nothing, connectionStringName, t_appraisaldataId)
    End Sub
    ''' <summary>
    ''' AppraisalDataId is passed ByRef down to the full overload, so the caller's variable receives
    ''' the scope_identity value once the insert succeeds. If the insert throws, the variable keeps
    ''' whatever it held before.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_appraisaldata As t_AppraisalData, ByRef AppraisalDataId As Integer)
        Insert(t_appraisaldata, Nothing, String.Empty, AppraisalDataId)
    End Sub
    Public Shared Sub Insert(ByVal t_appraisaldata As t_AppraisalData, ByVal connectionStringName As String, ByRef AppraisalDataId As Integer)
        Insert(t_appraisaldata, Nothing, connectionStringName, AppraisalDataId)
    End Sub
    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string. The caller owns
    ''' commit, rollback and the transaction's connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_appraisaldata As t_AppraisalData, ByVal transaction As DbTransaction, ByRef AppraisalDataId As Integer)
      
        Insert(t_appraisaldata, transaction, String.Empty, AppraisalDataId)

    End Sub
    Public Shared Sub Insert(ByVal t_appraisaldata As t_AppraisalData, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim t_appraisaldataId As Integer = 0
        Insert(t_appraisaldata, transaction, connectionStringName, t_appraisaldataId)
    End Sub
    Public Shared Sub Insert(ByVal t_appraisaldata As t_AppraisalData, ByVal transaction As DbTransaction)

        Dim AppraisalDataId As Integer = 0
        Insert(t_appraisaldata, transaction, String.Empty, AppraisalDataId)

    End Sub
    ''' <summary>
    ''' Every column is sent on insert, and a property left as Nothing becomes NULL. So does
    ''' DateTime.MinValue. Unlike Update, this method writes Int32.MinValue as given and does not
    ''' turn it into NULL. The new key is returned through AppraisalDataId.
    ''' </summary>
    Public Shared Sub Insert(ByVal t_appraisaldata As t_AppraisalData, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AppraisalDataId As Integer)
        '-- Create an instance of the Database object by passing
        '   the connection string name defined in the web.config
        '   file
        Dim db As Database
        ' An empty or Nothing name falls back to the configured default, so String.Empty from the
        ' short overloads and an explicit empty name behave the same.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        '-- Defines the Insert Command object with SQL statement 
        '   to be executed at the Database
        Dim sqlCommand As DbCommand
        ' The column list and the values list must stay in the same order. Each placeholder comes
        ' from BuildParameterName, so its prefix fits whichever provider the Database object
        ' wraps, for example @TrainingNominationId on SQL Server.
        Dim sql As New StringBuilder
        sql.Append("insert into t_AppraisalData(")
        sql.Append("[TrainingNominationId], [ParameterOptionId], [AppraisalParameterId], [OnDate], [Text], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        sql.AppendFormat("{0}", db.BuildParameterName("TrainingNominationId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("ParameterOptionId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("AppraisalParameterId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("OnDate"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Text"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")

        ' Sent in the same batch as the insert, so scope_identity returns the identity generated
        ' by this statement. ExecuteScalar then hands it back as the first column of the single
        ' result row.
        sql.Append(" select scope_identity()")

        sqlCommand = db.GetSqlStringCommand(sql.ToString())


        ' Nothing on any property becomes DBNull.Value, because ADO.NET sends SQL NULL only for an
        ' explicit DBNull and not for a null parameter value.
        Dim _TrainingNominationId As Object
        If t_appraisaldata.TrainingNominationId IsNot Nothing Then
            _TrainingNominationId = t_appraisaldata.TrainingNominationId
        Else
            _TrainingNominationId = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, _TrainingNominationId)
        Dim _ParameterOptionId As Object
        If t_appraisaldata.ParameterOptionId IsNot Nothing Then
            _ParameterOptionId = t_appraisaldata.ParameterOptionId
        Else
            _ParameterOptionId = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("ParameterOptionId"), DbType.Int32, _ParameterOptionId)
        Dim _AppraisalParameterId As Object
        If t_appraisaldata.AppraisalParameterId IsNot Nothing Then
            _AppraisalParameterId = t_appraisaldata.AppraisalParameterId
        Else
            _AppraisalParameterId = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("AppraisalParameterId"), DbType.Int32, _AppraisalParameterId)
        Dim _OnDate As Object
        ' Date properties are checked for DateTime.MinValue as well as Nothing, so a date left at
        ' the structure's default value is stored as NULL rather than as that minimum date.
        If t_appraisaldata.OnDate IsNot Nothing AndAlso t_appraisaldata.OnDate.Value <> DateTime.MinValue Then
            _OnDate = t_appraisaldata.OnDate
        Else
            _OnDate = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("OnDate"), DbType.DateTime, _OnDate)
        Dim _Text As Object
        If t_appraisaldata.Text IsNot Nothing Then
            _Text = t_appraisaldata.Text
        Else
            _Text = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Text"), DbType.String, _Text)
        Dim _CreatedBy As Object
        If t_appraisaldata.CreatedBy IsNot Nothing Then
            _CreatedBy = t_appraisaldata.CreatedBy
        Else
            _CreatedBy = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, _CreatedBy)
        Dim _CreatedOn As Object
        If t_appraisaldata.CreatedOn IsNot Nothing AndAlso t_appraisaldata.CreatedOn.Value <> DateTime.MinValue Then
            _CreatedOn = t_appraisaldata.CreatedOn
        Else
            _CreatedOn = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, _CreatedOn)
        Dim _LastModifiedBy As Object
        If t_appraisaldata.LastModifiedBy IsNot Nothing Then
            _LastModifiedBy = t_appraisaldata.LastModifiedBy
        Else
            _LastModifiedBy = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, _LastModifiedBy)
        Dim _LastModifiedOn As Object
        If t_appraisaldata.LastModifiedOn IsNot Nothing AndAlso t_appraisaldata.LastModifiedOn.Value <> DateTime.MinValue Then
            _LastModifiedOn = t_appraisaldata.LastModifiedOn
        Else
            _LastModifiedOn = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, _LastModifiedOn)

        Try
            If transaction Is Nothing Then
                ' CInt converts the numeric value returned by scope_identity, which SQL Server
                ' yields as a Decimal, into the Integer key.
                AppraisalDataId = CInt(db.ExecuteScalar(sqlCommand))
            Else
                AppraisalDataId = CInt(db.ExecuteScalar(sqlCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The command's connection is closed here only when no transaction was given. A
            ' transaction's connection belongs to the caller and must stay open for later
            ' statements and the commit.
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Passing Nothing as criteria makes the full overload match the row on
    ''' t_appraisaldata.AppraisalDataId.
    ''' </summary>
    Public Shared Function Update(ByVal t_appraisaldata As t_AppraisalData) As Integer

        Return Update(t_appraisaldata, Nothing, Nothing, String.Empty)

    End Function
    Public Shared Function Update(ByVal t_appraisaldata As t_AppraisalData, ByVal transaction As DbTransaction) As Integer

        Return Update(t_appraisaldata, Nothing, transaction, String.Empty)

    End Function
    Public Shared Function Update(ByVal t_appraisaldata As t_AppraisalData, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(t_appraisaldata, Nothing, transaction, connectionStringName)

    End Function
    ''' <summary>
    ''' With criteria, the key on t_appraisaldata is ignored, and the same set values are written to
    ''' every row the criteria matches.
    ''' </summary>
    Public Shared Function Update(ByVal t_appraisaldata As t_AppraisalData, ByVal criteria As String) As Integer

        Return Update(t_appraisaldata, criteria, Nothing, String.Empty)

    End Function
    Public Shared Function Update(ByVal t_appraisaldata As t_AppraisalData, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(t_appraisaldata, criteria, Nothing, connectionStringName)

    End Function
    Public Shared Function Update(ByVal t_appraisaldata As t_AppraisalData, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(t_appraisaldata, criteria, transaction, String.Empty)

    End Function
    ''' <summary>
    ''' Only properties that are not Nothing are written; the rest keep their stored values. If
    ''' none is set, no statement is sent and 0 is returned. With no criteria the row is matched by
    ''' t_appraisaldata.AppraisalDataId. With criteria, the text is appended verbatim as the WHERE
    ''' clause, the key is ignored and any number of rows may change. Returns the count of affected
    ''' rows, which is 0 when nothing matched.
    ''' </summary>
    Public Shared Function Update(ByVal t_appraisaldata As t_AppraisalData, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim sql As New StringBuilder

        ' Each property that is set adds one assignment, and a comma is added only when the
        ' builder is already non-empty. For example, with only Text and LastModifiedOn set, the
        ' list reads Text = @Text, LastModifiedOn = @LastModifiedOn with no leading comma.
        If (t_appraisaldata.TrainingNominationId IsNot Nothing) Then
            If sql.ToString() <> String.Empty Then
                sql.Append(", ")
            End If
            sql.AppendFormat("TrainingNominationId = {0}", db.BuildParameterName("TrainingNominationId"))
        End If
        If (t_appraisaldata.ParameterOptionId IsNot Nothing) Then
            If sql.ToString() <> String.Empty Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ParameterOptionId = {0}", db.BuildParameterName("ParameterOptionId"))
        End If
        If (t_appraisaldata.AppraisalParameterId IsNot Nothing) Then
            If sql.ToString() <> String.Empty Then
                sql.Append(", ")
            End If
            sql.AppendFormat("AppraisalParameterId = {0}", db.BuildParameterName("AppraisalParameterId"))
        End If
        If (t_appraisaldata.OnDate IsNot Nothing) Then
            If sql.ToString() <> String.Empty Then
                sql.Append(", ")
            End If
            sql.AppendFormat("OnDate = {0}", db.BuildParameterName("OnDate"))
        End If
        If (t_appraisaldata.Text IsNot Nothing) Then
            If sql.ToString() <> String.Empty Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Text = {0}", db.BuildParameterName("Text"))
        End If
        If (t_appraisaldata.CreatedBy IsNot Nothing) Then
            If sql.ToString() <> String.Empty Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If (t_appraisaldata.CreatedOn IsNot Nothing) Then
            If sql.ToString() <> String.Empty Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (t_appraisaldata.LastModifiedBy IsNot Nothing) Then
            If sql.ToString() <> String.Empty Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If (t_appraisaldata.LastModifiedOn IsNot Nothing) Then
            If sql.ToString() <> String.Empty Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' An object with every property Nothing would produce an UPDATE with an empty SET list.
        ' This return must therefore come before the statement prefix is inserted at position 0,
        ' because the prefix would make the length non-zero.
        If sql.Length = 0 Then
            Return 0
        End If

        ' An empty criteria falls back to the key, so Update never runs without a WHERE clause.
        If [String].IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  AppraisalDataId = {0}", db.BuildParameterName("AppraisalDataId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is added last so that the length check above could tell whether any
        ' assignment had been written.
        sql.Insert(0, "update t_AppraisalData set ")

        sqlCommand = db.GetSqlStringCommand(sql.ToString())

        ' Parameters are added under the same conditions as the assignments above, so each
        ' placeholder gets exactly one value; a column added to one block and not the other leaves
        ' a placeholder without a parameter. Int32.MinValue is the marker for writing NULL, since
        ' Nothing here means leave the column unchanged. For example, CreatedBy = Int32.MinValue
        ' sets CreatedBy to NULL.
        If (t_appraisaldata.TrainingNominationId IsNot Nothing) Then
            If t_appraisaldata.TrainingNominationId.HasValue AndAlso t_appraisaldata.TrainingNominationId.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, t_appraisaldata.TrainingNominationId)
            End If
        End If
        If (t_appraisaldata.ParameterOptionId IsNot Nothing) Then
            If t_appraisaldata.ParameterOptionId.HasValue AndAlso t_appraisaldata.ParameterOptionId.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ParameterOptionId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("ParameterOptionId"), DbType.Int32, t_appraisaldata.ParameterOptionId)
            End If
        End If
        If (t_appraisaldata.AppraisalParameterId IsNot Nothing) Then
            If t_appraisaldata.AppraisalParameterId.HasValue AndAlso t_appraisaldata.AppraisalParameterId.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("AppraisalParameterId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("AppraisalParameterId"), DbType.Int32, t_appraisaldata.AppraisalParameterId)
            End If
        End If
        ' DateTime.MinValue is the matching marker for date columns: OnDate set to
        ' DateTime.MinValue clears OnDate to NULL, while any other date is written as given.
        If (t_appraisaldata.OnDate IsNot Nothing) Then
            If t_appraisaldata.OnDate.HasValue AndAlso t_appraisaldata.OnDate.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("OnDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("OnDate"), DbType.DateTime, t_appraisaldata.OnDate)
            End If
        End If
        ' Text has no NULL marker. Any string that is set, including an empty one, is written as
        ' is, so this method cannot clear Text to NULL.
        If (t_appraisaldata.Text IsNot Nothing) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("Text"), DbType.String, t_appraisaldata.Text)
        End If
        If (t_appraisaldata.CreatedBy IsNot Nothing) Then
            If t_appraisaldata.CreatedBy.HasValue AndAlso t_appraisaldata.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_appraisaldata.CreatedBy)
            End If
        End If
        If (t_appraisaldata.CreatedOn IsNot Nothing) Then
            If t_appraisaldata.CreatedOn.HasValue AndAlso t_appraisaldata.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_appraisaldata.CreatedOn)
            End If
        End If
        If (t_appraisaldata.LastModifiedBy IsNot Nothing) Then
            If t_appraisaldata.LastModifiedBy.HasValue AndAlso t_appraisaldata.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_appraisaldata.LastModifiedBy)
            End If
        End If
        If (t_appraisaldata.LastModifiedOn IsNot Nothing) Then
            If t_appraisaldata.LastModifiedOn.HasValue AndAlso t_appraisaldata.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_appraisaldata.LastModifiedOn)
            End If
        End If
        ' The key parameter is bound only when the key placeholder was written into the WHERE
        ' clause. With criteria, no parameter is bound for it.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AppraisalDataId"), DbType.Int32, t_appraisaldata.AppraisalDataId)
        End If
        ' As in Insert, the connection is closed in Finally only when no transaction was supplied,
        ' and the affected row count from ExecuteNonQuery becomes the result.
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
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Deletes the row whose AppraisalDataId matches the object's key. The object must not be
    ''' Nothing on these overloads, because its key is read to bind the parameter.
    ''' </summary>
    Public Shared Function Delete(ByVal t_appraisaldata As t_AppraisalData) As Integer

        Return Delete(t_appraisaldata, Nothing, Nothing, String.Empty)

    End Function
    Public Shared Function Delete(ByVal t_appraisaldata As t_AppraisalData, ByVal transaction As DbTransaction) As Integer

        Return Delete(t_appraisaldata, Nothing, transaction, String.Empty)

    End Function
    Public Shared Function Delete(ByVal t_appraisaldata As t_AppraisalData, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(t_appraisaldata, Nothing, transaction, connectionStringName)

    End Function
    ''' <summary>
    ''' Criteria must be non-empty on the criteria overloads. The object passed down is Nothing, and
    ''' an empty criteria sends the full overload into the branch that reads its AppraisalDataId.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function
    Public Shared Function Delete(ByVal t_appraisaldata As t_AppraisalData, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim sqlCommand As DbCommand
        Dim sql As New StringBuilder

        sql.AppendFormat("delete from t_AppraisalData")
        ' An empty criteria deletes by key, never every row. A non-empty criteria follows where
        ' verbatim and may remove many rows. The result is the count deleted, which is 0 when
        ' nothing matched.
        If [String].IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where AppraisalDataId =  {0}", db.BuildParameterName("AppraisalDataId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = db.GetSqlStringCommand(sql.ToString())

        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("AppraisalDataId"), DbType.Int32, t_appraisaldata.AppraisalDataId)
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
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Unlike the write methods, Retrieve takes no transaction, so it reads outside any transaction
    ''' the caller holds. An empty criteria returns every row. Otherwise criteria is placed after
    ''' where as given: for example, criteria TrainingNominationId = 5 gives select * from
    ''' t_AppraisalData where TrainingNominationId = 5.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_AppraisalData)

        Dim query As String = "select * from t_AppraisalData"
        If Not [String].IsNullOrEmpty(criteria) Then
            query += " where " + criteria
        End If

        ' create instance of database using connectionstring name
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim reader As DbDataReader = Nothing
        '-- Finally, execute the query and return the results.
        Try
            ' The query string is sent as plain text with CommandType.Text, and BuildList reads
            ' every row before the Finally block runs.
            reader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            '-- Finally, when finished, we're done with the data reader,
            '   so close it.  (We don't want to close it before we build
            '   the List<> collection because, as we read the records, they
            '   are populated into the data reader.
            If Not (reader Is Nothing) AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try

    End Function
    Public Shared Function Retrieve() As List(Of t_AppraisalData)

        Return Retrieve(String.Empty, String.Empty)

    End Function
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of t_AppraisalData)

        Return Retrieve(criteria, String.Empty)

    End Function
    ''' <summary>
    ''' The key is formatted into the criteria as a plain integer, so key 42 gives where
    ''' AppraisalDataId = 42. The first row of the result is returned, or Nothing when the list is
    ''' empty.
    ''' </summary>
    Public Shared Function RetrieveByKey(appraisaldataid As Integer, ByVal connectionStringName As String) As t_AppraisalData

        Dim results As List(Of t_AppraisalData) = Retrieve(String.Format("AppraisalDataId = {0}", appraisaldataid), connectionStringName)
        If results.Count = 0 Then
            Return Nothing
        End If
        Return results(0)

    End Function
    Public Shared Function RetrieveByKey(appraisaldataid As Integer) As t_AppraisalData

        Return RetrieveByKey(appraisaldataid, String.Empty)

    End Function
#Region "Private functions"
    '-- Private function to restore the data into our list of t_AppraisalData objects
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t_AppraisalData)
        '-- Yes, we could've used DataTable, but like I said
        '   before, many people have philosophical issues with
        '   DataTables/DataSets. Build your own if you want to. 
        Dim results As New List(Of t_AppraisalData)
        Dim tmp As t_AppraisalData

        ' Each column is read by name, so the select * result must contain every one of these
        ' columns. A NULL column is skipped and leaves the property at the value a new
        ' t_AppraisalData starts with. CInt and CDate throw on a value they cannot convert, which
        ' ends the whole read.
        Do While dataReader.Read()
            tmp = New t_AppraisalData()
            If Not IsDBNull(dataReader("AppraisalDataId")) Then tmp.AppraisalDataId = CInt(dataReader("AppraisalDataId"))
            If Not IsDBNull(dataReader("TrainingNominationId")) Then tmp.TrainingNominationId = CInt(dataReader("TrainingNominationId"))
            If Not IsDBNull(dataReader("ParameterOptionId")) Then tmp.ParameterOptionId = CInt(dataReader("ParameterOptionId"))
            If Not IsDBNull(dataReader("AppraisalParameterId")) Then tmp.AppraisalParameterId = CInt(dataReader("AppraisalParameterId"))
            If Not IsDBNull(dataReader("OnDate")) Then tmp.OnDate = CDate(dataReader("OnDate"))
            If Not IsDBNull(dataReader("Text")) Then tmp.Text = CStr(dataReader("Text"))
            If Not IsDBNull(dataReader("CreatedBy")) Then tmp.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then tmp.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifiedBy")) Then tmp.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            If Not IsDBNull(dataReader("LastModifiedOn")) Then tmp.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

            results.Add(tmp)
        Loop

        Return results

    End Function
#End Region

    ''' <summary>
    ''' Returns Nothing rather than an empty list when the table has no rows, so callers must test
    ''' for Nothing. ToDataTable treats an empty list the same way.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_AppraisalData)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim results As New List(Of t_AppraisalData)
        Dim tmp As New t_AppraisalData
        ' Properties are read once from a sample instance and reused for every row. Each property
        ' name must exist as a column in dt, because row(pi.Name) throws for a missing column.
        Dim properties As System.Reflection.PropertyInfo() = tmp.[GetType]().GetProperties()

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = dt.Rows(i)
            tmp = New t_AppraisalData()

            For Each pi As PropertyInfo In properties
                ' DBNull is turned into Nothing so that nullable properties end up empty. Other
                ' values are assigned exactly as the DataRow holds them, so a column type that
                ' does not fit the property makes SetValue throw.
                If row(pi.Name) Is DBNull.Value Then
                    pi.SetValue(tmp, Nothing, Nothing)
                Else
                    pi.SetValue(tmp, row(pi.Name), Nothing)
                End If
            Next

            results.Add(tmp)
        Next

        tmp = Nothing
        properties = Nothing

        Return results

    End Function

    ''' <summary>
    ''' Builds one column per public property of the first item, then one row per item. An empty
    ''' list gives Nothing instead of an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal t_appraisaldataList As List(Of t_AppraisalData)) As DataTable

        If t_appraisaldataList.Count = 0 Then
            Return Nothing
        End If

        Dim properties As PropertyInfo() = t_appraisaldataList(0).[GetType]().GetProperties()
        Dim dataTable As New DataTable()
        Dim i As Int32 = 0
        Dim row As DataRow

        Do While i < properties.Length
            Dim info As PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable types, so for a generic property the type
            ' argument is pulled out of the type name. System.Nullable`1[System.Int32] is cut from
            ' the first [ to give [System.Int32], the brackets are removed, and Type.GetType
            ' resolves System.Int32, ignoring case and without throwing.
            If info.PropertyType.IsGenericType Then
                dataTable.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(info.Name, info.PropertyType))
            End If
            i += 1
        Loop

        i = 0
        Do While i < t_appraisaldataList.Count
            Dim t_appraisaldata As t_AppraisalData = t_appraisaldataList(i)
            row = dataTable.NewRow()

            For Each pi As PropertyInfo In properties
                ' A Nullable with no value boxes to Nothing, so such properties are written as
                ' DBNull.Value, which a DataRow needs for an empty cell.
                If pi.GetValue(t_appraisaldata, Nothing) Is Nothing Then
                    row(pi.Name) = DBNull.Value
                Else
                    row(pi.Name) = pi.GetValue(t_appraisaldata, Nothing)
                End If
            Next

            dataTable.Rows.Add(row)
            i += 1
        Loop

        row = Nothing
        properties = Nothing

        Return dataTable

    End Function

End Class
#End Region
End Namespace
