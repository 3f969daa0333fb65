#Region " References "

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Collections.Generic
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region


Namespace DataAccessLayer


''' <summary>
''' This class is designed to handle the database interaction for the objects based on the object b_TempletReportFormulae.
''' </summary>
Public Class b_TempletReportFormulaeDalc
    ''' <summary>
    ''' Every Insert overload forwards to the four-argument Insert below. The overloads without a
    ''' ByRef TempletReportFormulaId declare a local to receive the new identity and then discard
    ''' it, so a caller that needs the generated key must use an overload that takes
    ''' TempletReportFormulaId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetreportformulae As b_TempletReportFormulae)

        ' Nothing assigned to an Integer gives 0, and the executed insert overwrites it before
        ' anyone reads it.
        Dim TempletReportFormulaId As Integer = Nothing
        Insert(b_templetreportformulae, Nothing, String.Empty, TempletReportFormulaId)
    End Sub
    Public Shared Sub Insert(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal connectionStringName As String)

        Dim TempletReportFormulaId As Integer = Nothing
        Insert(b_templetreportformulae, Nothing, connectionStringName, TempletReportFormulaId)
    End Sub
    ''' <summary>
    ''' Passing String.Empty as the connection name makes the core Insert fall back to
    ''' ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetreportformulae As b_TempletReportFormulae, ByRef TempletReportFormulaId As Integer)
        Insert(b_templetreportformulae, Nothing, String.Empty, TempletReportFormulaId)
    End Sub
    Public Shared Sub Insert(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal connectionStringName As String, ByRef TempletReportFormulaId As Integer)
        Insert(b_templetreportformulae, Nothing, connectionStringName, TempletReportFormulaId)
    End Sub
    ''' <summary>
    ''' With a transaction, the insert runs on that transaction's connection, and the caller keeps
    ''' the job of committing it and closing it.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal transaction As DbTransaction, ByRef TempletReportFormulaId As Integer)
        Insert(b_templetreportformulae, transaction, String.Empty, TempletReportFormulaId)
    End Sub
    Public Shared Sub Insert(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim TempletReportFormulaId As Integer = Nothing
        Insert(b_templetreportformulae, transaction, connectionStringName, TempletReportFormulaId)
    End Sub
    Public Shared Sub Insert(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal transaction As DbTransaction)

        Dim TempletReportFormulaId As Integer = Nothing
        Insert(b_templetreportformulae, transaction, String.Empty, TempletReportFormulaId)
    End Sub
    ''' <summary>
    ''' Builds a parameterised INSERT of the seven non-key columns followed by select
    ''' scope_identity(), runs it as a scalar command and writes the generated id into
    ''' TempletReportFormulaId. TempletReportFormulaId is not in the column list, so the table
    ''' itself must generate the key.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TempletReportFormulaId As Integer)
        Dim db As Database
        ' A Nothing or empty name selects the configured default connection string. Any other name
        ' must exist in configuration for DatabaseFactory to resolve it.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into b_TempletReportFormulae(")

        ' Each column here pairs with the placeholder at the same position in the values list
        ' built next, so adding or reordering a column means changing both lists in step.
        sqlCommand.Append("[TempletReportColumnsId], [TempletReportRowId], [Formula], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so on SQL Server
        ' "TempletReportColumnsId" becomes "@TempletReportColumnsId". The same call is used again
        ' when the parameter is added, so the placeholder and the parameter name always agree.
        sqlCommand.Append(String.Format("{0}", db.BuildParameterName("TempletReportColumnsId")))
        sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("TempletReportRowId")))
        sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("Formula")))
        sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
        sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
        sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
        sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
        sqlCommand.Append(")")
        ' The batch ends with select scope_identity(), so it returns the identity generated by
        ' this insert in the current scope. ExecuteScalar reads that value as the first column of
        ' the first row.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        Dim paramValue As Object

        ' A nullable property left as Nothing is sent as DBNull, so the column is stored as NULL.
        ' Insert translates no integer sentinel, so a value of Int32.MinValue is written as an
        ' ordinary number.
        If b_templetreportformulae.TempletReportColumnsId IsNot Nothing Then
            paramValue = b_templetreportformulae.TempletReportColumnsId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportColumnsId"), DbType.Int32, paramValue)

        If b_templetreportformulae.TempletReportRowId IsNot Nothing Then
            paramValue = b_templetreportformulae.TempletReportRowId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportRowId"), DbType.Int32, paramValue)

        If b_templetreportformulae.Formula IsNot Nothing Then
            paramValue = b_templetreportformulae.Formula
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Formula"), DbType.String, paramValue)

        If b_templetreportformulae.CreatedBy IsNot Nothing Then
            paramValue = b_templetreportformulae.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        ' For the dates, DateTime.MinValue also counts as no value: a CreatedOn of MinValue stores
        ' NULL, the same as Nothing.
        If b_templetreportformulae.CreatedOn IsNot Nothing AndAlso b_templetreportformulae.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = b_templetreportformulae.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If b_templetreportformulae.LastModifiedBy IsNot Nothing Then
            paramValue = b_templetreportformulae.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If b_templetreportformulae.LastModifiedOn IsNot Nothing AndAlso b_templetreportformulae.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = b_templetreportformulae.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try
            If transaction Is Nothing Then
                ' SCOPE_IDENTITY returns a decimal, and CInt converts it to Integer. For example,
                ' a returned 57D sets TempletReportFormulaId to 57.
                TempletReportFormulaId = CInt(db.ExecuteScalar(dbCommand))
            Else
                TempletReportFormulaId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' An open connection is closed here only when the method owns it, that is, when no
            ' transaction was passed. A transaction's connection stays open so the caller can run
            ' later commands and commit.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Every Update overload forwards to the core Update below. Those without criteria update the
    ''' single row whose key equals the entity's TempletReportFormulaId.
    ''' </summary>
    Public Shared Function Update(ByVal b_templetreportformulae As b_TempletReportFormulae) As Integer

        Update = Update(b_templetreportformulae, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal transaction As DbTransaction) As Integer

        Update = Update(b_templetreportformulae, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Update = Update(b_templetreportformulae, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' When criteria is given, the text is used verbatim as the WHERE clause and the entity's key
    ''' is ignored, so one call can change many rows.
    ''' </summary>
    Public Shared Function Update(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal criteria As String) As Integer

        Update = Update(b_templetreportformulae, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Update = Update(b_templetreportformulae, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Update = Update(b_templetreportformulae, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds an UPDATE whose SET list holds only the properties that are not Nothing, so a
    ''' property left Nothing keeps its stored value. Returns the number of rows affected as
    ''' reported by ExecuteNonQuery, or 0 when there is nothing to set.
    ''' </summary>
    Public Shared Function Update(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim setClause As New StringBuilder

        ' Each block adds a comma only when the clause already holds an assignment, so the first
        ' assigned column gets no leading separator.
        If b_templetreportformulae.TempletReportColumnsId IsNot Nothing Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.Append(String.Format("TempletReportColumnsId = {0}", db.BuildParameterName("TempletReportColumnsId")))
        End If

        If b_templetreportformulae.TempletReportRowId IsNot Nothing Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.Append(String.Format("TempletReportRowId = {0}", db.BuildParameterName("TempletReportRowId")))
        End If

        If b_templetreportformulae.Formula IsNot Nothing Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.Append(String.Format("Formula = {0}", db.BuildParameterName("Formula")))
        End If

        If b_templetreportformulae.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
        End If

        ' Unlike Insert, a CreatedOn of DateTime.MinValue is still put into the SET list here. The
        ' parameter block below turns MinValue into NULL, so MinValue clears the column while
        ' Nothing leaves it untouched.
        If b_templetreportformulae.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
        End If

        If b_templetreportformulae.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.Append(String.Format("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
        End If

        If b_templetreportformulae.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(setClause.ToString()) Then
                setClause.Append(", ")
            End If
            setClause.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
        End If

        ' When every property is Nothing there is nothing to set, so 0 is returned and the
        ' database is not called.
        If setClause.Length = 0 Then
            Return 0
        End If

        ' For example, with only Formula and LastModifiedBy set and no criteria, the final SQL
        ' Server text is "update b_TempletReportFormulae set Formula = @Formula, LastModifiedBy =
        ' @LastModifiedBy  where TempletReportFormulaId = @TempletReportFormulaId".
        If String.IsNullOrEmpty(criteria) Then
            setClause.Append(String.Format("  where  TempletReportFormulaId = {0}", db.BuildParameterName("TempletReportFormulaId")))
        Else
            setClause.Append(String.Format(" where {0}", criteria))
        End If
        ' The update prefix is inserted only after the emptiness check, which relies on setClause
        ' holding nothing but the assignments.
        setClause.Insert(0, "update b_TempletReportFormulae set ")

        dbCommand = db.GetSqlStringCommand(setClause.ToString())

        ' Parameters are added under exactly the same Nothing checks as the SET list, so every
        ' placeholder gets a value and no extra parameter is bound. Changing one list requires
        ' changing the other.
        If b_templetreportformulae.TempletReportColumnsId IsNot Nothing Then
            ' Int32.MinValue is the sentinel for setting the column to NULL, because Nothing
            ' already means leave the column unchanged.
            If b_templetreportformulae.TempletReportColumnsId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportColumnsId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportColumnsId"), DbType.Int32, b_templetreportformulae.TempletReportColumnsId)
            End If
        End If

        If b_templetreportformulae.TempletReportRowId IsNot Nothing Then
            If b_templetreportformulae.TempletReportRowId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportRowId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportRowId"), DbType.Int32, b_templetreportformulae.TempletReportRowId)
            End If
        End If

        ' Formula has no sentinel. Any string that is not Nothing, including an empty one, is
        ' written as it is, so this method cannot set Formula back to NULL.
        If b_templetreportformulae.Formula IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Formula"), DbType.String, b_templetreportformulae.Formula)
        End If

        If b_templetreportformulae.CreatedBy IsNot Nothing Then
            If b_templetreportformulae.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_templetreportformulae.CreatedBy)
            End If
        End If

        If b_templetreportformulae.CreatedOn IsNot Nothing Then
            If b_templetreportformulae.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_templetreportformulae.CreatedOn)
            End If
        End If

        If b_templetreportformulae.LastModifiedBy IsNot Nothing Then
            If b_templetreportformulae.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_templetreportformulae.LastModifiedBy)
            End If
        End If

        If b_templetreportformulae.LastModifiedOn IsNot Nothing Then
            If b_templetreportformulae.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_templetreportformulae.LastModifiedOn)
            End If
        End If

        ' The key parameter is bound only when the WHERE clause was built from the key, which is
        ' the same empty-criteria condition used when building the text.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportFormulaId"), DbType.Int32, b_templetreportformulae.TempletReportFormulaId)
        End If
        Try
            If transaction Is Nothing Then
                Update = db.ExecuteNonQuery(dbCommand)
            Else
                Update = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' The entity-based Delete overloads delete by the entity's key. The criteria-based ones pass
    ''' Nothing as the entity, which works because the core Delete reads the entity only when
    ''' criteria is empty.
    ''' </summary>
    Public Shared Function Delete(ByVal b_templetreportformulae As b_TempletReportFormulae) As Integer

        Delete = Delete(b_templetreportformulae, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(b_templetreportformulae, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Delete = Delete(b_templetreportformulae, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String) As Integer

        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes the rows matching criteria or, when criteria is empty, the single row whose
    ''' TempletReportFormulaId equals the entity's. Returns the number of rows affected, so 0 means
    ''' nothing matched. Empty criteria together with a Nothing entity throws when the key is read.
    ''' </summary>
    Public Shared Function Delete(ByVal b_templetreportformulae As b_TempletReportFormulae, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim deleteStatement As New StringBuilder
        deleteStatement.AppendFormat("delete from b_TempletReportFormulae")

        If String.IsNullOrEmpty(criteria) Then
            deleteStatement.AppendFormat(" where TempletReportFormulaId =  {0}", db.BuildParameterName("TempletReportFormulaId"))
        Else
            ' Criteria is inserted as raw SQL text. For example, "TempletReportRowId = 3" deletes
            ' every formula of that row.
            deleteStatement.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(deleteStatement.ToString())


        ' The key is bound only in the default branch, matching the WHERE text chosen above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TempletReportFormulaId"), DbType.Int32, b_templetreportformulae.TempletReportFormulaId)
        End If

        Try
            If transaction Is Nothing Then
                Delete = db.ExecuteNonQuery(dbCommand)
            Else
                Delete = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert and Update, a connection supplied through a transaction is left open
            ' for the caller.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Reads every column of the table, optionally filtered by raw criteria text appended after "
    ''' where ", and maps the rows through BuildList. Returns an empty list, not Nothing, when no
    ''' row matches.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_TempletReportFormulae)

        Dim query As String = "select * from b_TempletReportFormulae"
        If Not String.IsNullOrEmpty(criteria) Then
            query &= " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the whole reader before the Finally block closes it, so the returned
            ' list does not depend on the open reader.
            dataReader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
            Retrieve = BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (dataReader IsNot Nothing) Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' With both strings empty, every row of the table is returned from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_TempletReportFormulae)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_TempletReportFormulae)

        Retrieve = Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' The integer key is formatted into criteria text, so 42 gives "TempletReportFormulaId = 42".
    ''' The first matching row is returned, or Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal templetreportformulaid As Integer, ByVal connectionStringName As String) As b_TempletReportFormulae

        Dim templetreportformulaeList As List(Of b_TempletReportFormulae) = Retrieve(String.Format("TempletReportFormulaId = {0}", templetreportformulaid), connectionStringName)

        If templetreportformulaeList.Count = 0 Then
            Return Nothing
        Else
            Return templetreportformulaeList(0)
        End If
    End Function

    ''' <summary>
    ''' Uses the configured default connection string.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal templetreportformulaid As Integer) As b_TempletReportFormulae

        RetrieveByKey = RetrieveByKey(templetreportformulaid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new entity. A column holding DBNull leaves the matching property
    ''' at its default, so nullable properties stay Nothing. Every column named here must be present
    ''' in the reader, which the select * in Retrieve provides.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_TempletReportFormulae)

        Dim b_templetreportformulaeList As New List(Of b_TempletReportFormulae)
        Dim b_templetreportformulae As b_TempletReportFormulae
        While dataReader.Read()

            b_templetreportformulae = New b_TempletReportFormulae()

            If Not IsDBNull(dataReader("TempletReportFormulaId")) Then
                ' CInt, CStr and CDate convert the provider values. A stored value that cannot be
                ' converted raises an exception, which propagates out of Retrieve.
                b_templetreportformulae.TempletReportFormulaId = CInt(dataReader("TempletReportFormulaId"))
            End If
            If Not IsDBNull(dataReader("TempletReportColumnsId")) Then
                b_templetreportformulae.TempletReportColumnsId = CInt(dataReader("TempletReportColumnsId"))
            End If
            If Not IsDBNull(dataReader("TempletReportRowId")) Then
                b_templetreportformulae.TempletReportRowId = CInt(dataReader("TempletReportRowId"))
            End If
            If Not IsDBNull(dataReader("Formula")) Then
                b_templetreportformulae.Formula = CStr(dataReader("Formula"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_templetreportformulae.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_templetreportformulae.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_templetreportformulae.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_templetreportformulae.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            ' Rows are added in the order the reader returns them. The query has no ORDER BY, so
            ' the database decides that order.
            b_templetreportformulaeList.Add(b_templetreportformulae)

        End While
        BuildList = b_templetreportformulaeList
    End Function

    ''' <summary>
    ''' Maps each DataTable row to an entity by reflection, matching every public property to a
    ''' column of the same name. Returns Nothing, not an empty list, when the table has no rows. A
    ''' property without a matching column makes the row indexer throw, so the table must carry
    ''' every property name of the model.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_TempletReportFormulae)

        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If

        Dim templetreportformulaeList As List(Of b_TempletReportFormulae) = New List(Of b_TempletReportFormulae)
        Dim b_templetreportformulae As b_TempletReportFormulae = New b_TempletReportFormulae
        Dim dr As DataRow

        ' Property metadata is read once from a template instance and reused for every row.
        Dim propertyInfos() As System.Reflection.PropertyInfo = b_templetreportformulae.GetType().GetProperties()

        For index As Integer = 0 To dt.Rows.Count - 1

            dr = dt.Rows(index)
            ' A fresh entity is created for each row, so entities in the list never share state.
            b_templetreportformulae = New b_TempletReportFormulae
            For Each pi As System.Reflection.PropertyInfo In propertyInfos

                If dr(pi.Name) Is DBNull.Value Then
                    ' DBNull becomes Nothing, which a nullable property accepts. Any other value
                    ' is passed as the column stores it, so its type must be assignable to the
                    ' property.
                    pi.SetValue(b_templetreportformulae, Nothing, Nothing)
                Else
                    pi.SetValue(b_templetreportformulae, dr(pi.Name), Nothing)
                End If

            Next

            templetreportformulaeList.Add(b_templetreportformulae)
        Next

        b_templetreportformulae = Nothing
        propertyInfos = Nothing

        Return templetreportformulaeList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column for each public property of the first list element and
    ''' one row for each entity. Returns Nothing for an empty list. ToListOfObjects can read the
    ''' result back, because the column names equal the property names.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_templetreportformulaeList As List(Of b_TempletReportFormulae)) As DataTable

        If b_templetreportformulaeList.Count = 0 Then
            Return Nothing
        End If

        Dim propertyInfos() As System.Reflection.PropertyInfo = b_templetreportformulaeList(0).GetType().GetProperties()

        Dim dt As DataTable = New DataTable()

        For Each pi As System.Reflection.PropertyInfo In propertyInfos
            ' DataColumn cannot use a Nullable type, so for a generic property the inner type is
            ' taken from the type's name. "System.Nullable`1[System.Int32]" yields
            ' "[System.Int32]" from the first bracket on, then "System.Int32" once the brackets
            ' are removed. Type.GetType is called with throwOnError False and ignoreCase True.
            If (pi.PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If

        Next

        Dim b_templetreportformulae As b_TempletReportFormulae
        Dim dr As DataRow

        For index As Integer = 0 To b_templetreportformulaeList.Count - 1
            b_templetreportformulae = b_templetreportformulaeList(index)
            dr = dt.NewRow()
            For Each pi As System.Reflection.PropertyInfo In propertyInfos

                ' A Nothing property is stored as DBNull, which the column's non-nullable type
                ' accepts.
                If pi.GetValue(b_templetreportformulae, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(b_templetreportformulae, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next

        dr = Nothing
        propertyInfos = Nothing

        Return dt
    End Function

End Class

End Namespace
