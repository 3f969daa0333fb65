Imports System
Imports System.Data
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Data.Common
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
''' <summary>
''' Maps rows of the oss_alm_SubGroupPercentage table to and from
''' Pelravia.Bank.Model.oss_alm_SubGroupPercentage objects through shared methods built on the
''' Enterprise Library Database class. Each operation has thin overloads that fill in the missing
''' arguments and pass them to one full implementation. That implementation uses the given
''' connection string name, or ConfigManager.ConnectionStringName when the name is empty, builds
''' parameterized SQL text, and runs it on its own connection or inside a DbTransaction the caller
''' supplies. Insert writes all nine data columns and reads back the identity. Update writes only
''' the properties that are not Nothing, and Delete targets the key unless a raw criteria string is
''' given. Retrieve turns rows into objects through BuildList, while ToListOfObjects and ToDataTable
''' convert by reflection and need column names that match property names.
''' </summary>
Public Class oss_alm_SubGroupPercentageDalc

#Region "Insert Methods"
    ''' <summary>
    ''' Each overload below passes its arguments on to the four-argument Insert. The overloads
    ''' without an id pass Nothing for the ByRef Integer, so VB gives that parameter a temporary and
    ''' the new identity value never reaches the caller.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage)
        Insert(oss_alm_subgrouppercentage, Nothing, String.Empty, Nothing)
    End Sub
    Public Overloads Shared Sub Insert(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal connectionStringName As String)
        Insert(oss_alm_subgrouppercentage, Nothing, connectionStringName, Nothing)
    End Sub
    ''' <summary>
    ''' Use this form, or one of the other ByRef forms, when the caller needs the generated key back
    ''' in its own variable.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByRef SubGroupPercentageId As Integer)
        Insert(oss_alm_subgrouppercentage, Nothing, String.Empty, SubGroupPercentageId)
    End Sub
    Public Overloads Shared Sub Insert(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal connectionStringName As String, ByRef SubGroupPercentageId As Integer)
        Insert(oss_alm_subgrouppercentage, Nothing, connectionStringName, SubGroupPercentageId)
    End Sub
    Public Overloads Shared Sub Insert(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal transaction As DbTransaction, ByRef SubGroupPercentageId As Integer)
        Insert(oss_alm_subgrouppercentage, transaction, String.Empty, SubGroupPercentageId)
    End Sub
    Public Overloads Shared Sub Insert(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(oss_alm_subgrouppercentage, transaction, connectionStringName, Nothing)
    End Sub
    Public Overloads Shared Sub Insert(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal transaction As DbTransaction)
        Insert(oss_alm_subgrouppercentage, transaction, String.Empty, Nothing)
    End Sub
    ''' <summary>
    ''' Full implementation. Every property of the entity is sent as a parameter, whether or not it
    ''' is set, so the row is fully written in one statement. The entity argument must not be
    ''' Nothing, because each property is read without a check.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SubGroupPercentageId As Integer)
        Dim db As Database
        ' An empty or Nothing name falls back to the configured default. Each call creates its own
        ' Database instance, and no state is shared between calls.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlQuery As New StringBuilder()

        Dim parameterValue As Object
        ' Column list and value list are written in the same order. A column added to one list
        ' must also be added to the other and get a matching AddInParameter below.
        sqlQuery.Append("insert into oss_alm_SubGroupPercentage(")
        sqlQuery.Append("[SubGroupItemId], [SubGroupColumnId], [ColumnPercentage], [OSSFormulaId], [OSSFormulaPercentage], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix. The same call is made again
        ' when adding each parameter, so the placeholder in the text and the parameter name stay
        ' identical.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("SubGroupItemId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SubGroupColumnId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ColumnPercentage"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OSSFormulaId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OSSFormulaPercentage"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' scope_identity() runs in the same batch as the insert, so ExecuteScalar returns the
        ' identity just generated for this row. For example, if the table's identity produces 42,
        ' SubGroupPercentageId is set to 42.
        sqlQuery.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' Insert treats only Nothing as a missing value for the integer and decimal columns.
        ' Nothing is sent as DBNull, so those columns are stored as NULL.
        If oss_alm_subgrouppercentage.SubGroupItemId IsNot Nothing Then
            parameterValue = oss_alm_subgrouppercentage.SubGroupItemId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemId"), DbType.Int32, parameterValue)
        If oss_alm_subgrouppercentage.SubGroupColumnId IsNot Nothing Then
            parameterValue = oss_alm_subgrouppercentage.SubGroupColumnId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupColumnId"), DbType.Int32, parameterValue)
        If oss_alm_subgrouppercentage.ColumnPercentage IsNot Nothing Then
            parameterValue = oss_alm_subgrouppercentage.ColumnPercentage
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ColumnPercentage"), DbType.[Decimal], parameterValue)
        If oss_alm_subgrouppercentage.OSSFormulaId IsNot Nothing Then
            parameterValue = oss_alm_subgrouppercentage.OSSFormulaId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OSSFormulaId"), DbType.Int32, parameterValue)
        If oss_alm_subgrouppercentage.OSSFormulaPercentage IsNot Nothing Then
            parameterValue = oss_alm_subgrouppercentage.OSSFormulaPercentage
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OSSFormulaPercentage"), DbType.[Decimal], parameterValue)
        If oss_alm_subgrouppercentage.CreatedBy IsNot Nothing Then
            parameterValue = oss_alm_subgrouppercentage.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
        ' The date columns also map DateTime.MinValue to NULL. An unset non-Nothing date therefore
        ' stores NULL rather than the minimum date.
        If oss_alm_subgrouppercentage.CreatedOn IsNot Nothing AndAlso oss_alm_subgrouppercentage.CreatedOn.Value <> DateTime.MinValue Then
            parameterValue = oss_alm_subgrouppercentage.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
        If oss_alm_subgrouppercentage.LastModifiedBy IsNot Nothing Then
            parameterValue = oss_alm_subgrouppercentage.LastModifiedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
        If oss_alm_subgrouppercentage.LastModifiedOn IsNot Nothing AndAlso oss_alm_subgrouppercentage.LastModifiedOn.Value <> DateTime.MinValue Then
            parameterValue = oss_alm_subgrouppercentage.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
        ' With no transaction, the Database object opens and uses its own connection. With a
        ' transaction, the command runs on the transaction's connection so it commits or rolls
        ' back with the caller's other work.
        Try
            If transaction Is Nothing Then
                ' CInt converts the scalar result, which scope_identity returns as a decimal, to
                ' Integer.
                SubGroupPercentageId = CInt(db.ExecuteScalar(dbCommand))
            Else
                SubGroupPercentageId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this method owns is closed. A transaction's connection stays open
            ' for the caller to commit or roll back.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods"
    ''' <summary>
    ''' Update overloads fill in whichever of criteria, transaction and connection name are missing,
    ''' then call the four-argument form. Each returns the number of rows affected.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage) As Int32
        Update = Update(oss_alm_subgrouppercentage, Nothing, Nothing, String.Empty)
    End Function
    Public Overloads Shared Function Update(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal transaction As DbTransaction) As Int32
        Update = Update(oss_alm_subgrouppercentage, Nothing, transaction, String.Empty)
    End Function
    Public Overloads Shared Function Update(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Update = Update(oss_alm_subgrouppercentage, Nothing, transaction, connectionStringName)
    End Function
    Public Overloads Shared Function Update(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal criteria As String) As Int32
        Update = Update(oss_alm_subgrouppercentage, criteria, Nothing, String.Empty)
    End Function
    Public Overloads Shared Function Update(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Update = Update(oss_alm_subgrouppercentage, criteria, Nothing, connectionStringName)
    End Function
    Public Overloads Shared Function Update(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Update = Update(oss_alm_subgrouppercentage, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Full update. Only properties that are not Nothing go into the SET clause, so Nothing means
    ''' "leave this column unchanged". Because of that, the MinValue sentinels below are the only
    ''' way to set a column to NULL.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlQuery As New StringBuilder()
        ' Each block adds a comma only when the buffer already holds an assignment, so the SET
        ' list has no leading or trailing separator.
        If oss_alm_subgrouppercentage.SubGroupItemId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("SubGroupItemId = {0}", db.BuildParameterName("SubGroupItemId"))
        End If
        If oss_alm_subgrouppercentage.SubGroupColumnId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("SubGroupColumnId = {0}", db.BuildParameterName("SubGroupColumnId"))
        End If
        If oss_alm_subgrouppercentage.ColumnPercentage IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("ColumnPercentage = {0}", db.BuildParameterName("ColumnPercentage"))
        End If
        If oss_alm_subgrouppercentage.OSSFormulaId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("OSSFormulaId = {0}", db.BuildParameterName("OSSFormulaId"))
        End If
        If oss_alm_subgrouppercentage.OSSFormulaPercentage IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("OSSFormulaPercentage = {0}", db.BuildParameterName("OSSFormulaPercentage"))
        End If
        If oss_alm_subgrouppercentage.CreatedBy IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If oss_alm_subgrouppercentage.CreatedOn IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If oss_alm_subgrouppercentage.LastModifiedBy IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If oss_alm_subgrouppercentage.LastModifiedOn IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' If no property is set, no SQL is run and 0 is returned, the same result as an update
        ' that matched no rows.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the row is chosen by the entity's SubGroupPercentageId. Otherwise
        ' criteria is appended verbatim as the WHERE condition, and every matching row gets the
        ' same SET values.
        If [String].IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  SubGroupPercentageId = {0}", db.BuildParameterName("SubGroupPercentageId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set" prefix is inserted only after the length test, so that test counts
        ' assignments alone. Example: with only ColumnPercentage and LastModifiedOn set and no
        ' criteria, the text becomes update oss_alm_SubGroupPercentage set ColumnPercentage = p1,
        ' LastModifiedOn = p2 where SubGroupPercentageId = p3, using the built parameter names.
        sqlQuery.Insert(0, "update oss_alm_SubGroupPercentage set ")
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' Parameters are added under the same conditions that added their placeholders, so every
        ' name in the text has exactly one parameter.
        If oss_alm_subgrouppercentage.SubGroupItemId IsNot Nothing Then
            ' Int32.MinValue is read as a request to store NULL in this column.
            If oss_alm_subgrouppercentage.SubGroupItemId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemId"), DbType.Int32, oss_alm_subgrouppercentage.SubGroupItemId)
            End If
        End If
        If oss_alm_subgrouppercentage.SubGroupColumnId IsNot Nothing Then
            If oss_alm_subgrouppercentage.SubGroupColumnId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupColumnId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupColumnId"), DbType.Int32, oss_alm_subgrouppercentage.SubGroupColumnId)
            End If
        End If
        If oss_alm_subgrouppercentage.ColumnPercentage IsNot Nothing Then
            ' Decimal.MinValue plays the same NULL role for the percentage columns.
            If oss_alm_subgrouppercentage.ColumnPercentage.Value = [Decimal].MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ColumnPercentage"), DbType.[Decimal], DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ColumnPercentage"), DbType.[Decimal], oss_alm_subgrouppercentage.ColumnPercentage)
            End If
        End If
        If oss_alm_subgrouppercentage.OSSFormulaId IsNot Nothing Then
            If oss_alm_subgrouppercentage.OSSFormulaId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OSSFormulaId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OSSFormulaId"), DbType.Int32, oss_alm_subgrouppercentage.OSSFormulaId)
            End If
        End If
        If oss_alm_subgrouppercentage.OSSFormulaPercentage IsNot Nothing Then
            If oss_alm_subgrouppercentage.OSSFormulaPercentage.Value = [Decimal].MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OSSFormulaPercentage"), DbType.[Decimal], DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OSSFormulaPercentage"), DbType.[Decimal], oss_alm_subgrouppercentage.OSSFormulaPercentage)
            End If
        End If
        If oss_alm_subgrouppercentage.CreatedBy IsNot Nothing Then
            If oss_alm_subgrouppercentage.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, oss_alm_subgrouppercentage.CreatedBy)
            End If
        End If
        If oss_alm_subgrouppercentage.CreatedOn IsNot Nothing Then
            ' For dates the sentinel is DateTime.MinValue. This matches Insert, which also stores
            ' NULL for that value.
            If oss_alm_subgrouppercentage.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, oss_alm_subgrouppercentage.CreatedOn)
            End If
        End If
        If oss_alm_subgrouppercentage.LastModifiedBy IsNot Nothing Then
            If oss_alm_subgrouppercentage.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oss_alm_subgrouppercentage.LastModifiedBy)
            End If
        End If
        If oss_alm_subgrouppercentage.LastModifiedOn IsNot Nothing Then
            If oss_alm_subgrouppercentage.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oss_alm_subgrouppercentage.LastModifiedOn)
            End If
        End If
        ' The key parameter is added only when the WHERE clause refers to it, that is, when
        ' criteria is empty.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupPercentageId"), DbType.Int32, oss_alm_subgrouppercentage.SubGroupPercentageId)
        End If
        Try
            ' Connection handling matches Insert: the method uses its own connection when there is
            ' no transaction, and the caller's connection otherwise.
            If transaction Is Nothing Then
                Update = db.ExecuteNonQuery(dbCommand)
            Else
                Update = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Close only what this method opened. A transaction's connection remains the caller's
            ' responsibility.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Delete Methods"
    ''' <summary>
    ''' Entity-based overloads delete by key. Criteria-based overloads pass Nothing for the entity,
    ''' so they need a non-empty criteria: an empty one sends the full method to read the key from
    ''' Nothing.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage) As Int32
        Delete = Delete(oss_alm_subgrouppercentage, Nothing, Nothing, String.Empty)
    End Function
    Public Overloads Shared Function Delete(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal transaction As DbTransaction) As Int32
        Delete = Delete(oss_alm_subgrouppercentage, Nothing, transaction, String.Empty)
    End Function
    Public Overloads Shared Function Delete(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Delete = Delete(oss_alm_subgrouppercentage, Nothing, transaction, connectionStringName)
    End Function
    Public Overloads Shared Function Delete(ByVal criteria As String) As Int32
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Full delete. Returns rows affected, which is 0 when nothing matches. A criteria string is
    ''' used verbatim, so a broad condition deletes every row it matches.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlQuery As New StringBuilder
        sqlQuery.AppendFormat("delete from oss_alm_SubGroupPercentage")
        ' The same empty-criteria test is used here and when adding the parameter below, so the
        ' text and the parameters stay in step.
        If [String].IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where SubGroupPercentageId =  {0}", db.BuildParameterName("SubGroupPercentageId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupPercentageId"), DbType.Int32, oss_alm_subgrouppercentage.SubGroupPercentageId)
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
            ' As in Insert and Update, a connection owned by a transaction is left open.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Retrieve Methods"
    ''' <summary>
    ''' Runs select * with an optional raw WHERE condition taken verbatim from criteria. An empty
    ''' criteria returns every row in the table.
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage)
        Dim sql As String = "select * from oss_alm_SubGroupPercentage"
        If Not [String].IsNullOrEmpty(criteria) Then
            sql = sql & " where " & criteria
        End If
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the whole reader into a list before the Finally closes it, so the
            ' returned objects do not depend on an open connection.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader may still be Nothing if ExecuteReader threw, so it is checked before
            ' closing.
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage)
        Retrieve = Retrieve([String].Empty, [String].Empty)
    End Function
    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage)
        Retrieve = Retrieve(criteria, [String].Empty)
    End Function
    ''' <summary>
    ''' Builds the criteria from the integer key. For example, 7 gives select * from
    ''' oss_alm_SubGroupPercentage where SubGroupPercentageId = 7. Returns Nothing when no row
    ''' matches and the first row otherwise.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal subgrouppercentageid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.oss_alm_SubGroupPercentage
        Dim oss_alm_subgrouppercentageList As List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage) _
             = Retrieve(String.Format("SubGroupPercentageId = {0}", subgrouppercentageid), connectionStringName)
        If oss_alm_subgrouppercentageList.Count = 0 Then
            Return Nothing
        End If
        Return oss_alm_subgrouppercentageList(0)
    End Function
    Public Overloads Shared Function RetrieveByKey(ByVal subgrouppercentageid As Integer) As Pelravia.Bank.Model.oss_alm_SubGroupPercentage
        RetrieveByKey = RetrieveByKey(subgrouppercentageid, [String].Empty)
    End Function

    ''' <summary>
    ''' Reads columns by name, so the select must return every column listed here. A DBNull column
    ''' leaves the property as the freshly constructed object has it, and each row becomes a new
    ''' object in reader order.
    ''' </summary>
    Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage)
        Dim oss_alm_subgrouppercentageList As New List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage)
        Dim oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage
        While dataReader.Read()
            oss_alm_subgrouppercentage = New Pelravia.Bank.Model.oss_alm_SubGroupPercentage()
            If Not (IsDBNull(dataReader("SubGroupPercentageId"))) Then
                oss_alm_subgrouppercentage.SubGroupPercentageId = CInt(dataReader("SubGroupPercentageId"))
            End If
            If Not (IsDBNull(dataReader("SubGroupItemId"))) Then
                oss_alm_subgrouppercentage.SubGroupItemId = CInt(dataReader("SubGroupItemId"))
            End If
            If Not (IsDBNull(dataReader("SubGroupColumnId"))) Then
                oss_alm_subgrouppercentage.SubGroupColumnId = CInt(dataReader("SubGroupColumnId"))
            End If
            If Not (IsDBNull(dataReader("ColumnPercentage"))) Then
                ' CDec and CDate convert the provider's boxed value to the property's type. The
                ' integer columns use CInt in the same way.
                oss_alm_subgrouppercentage.ColumnPercentage = CDec(dataReader("ColumnPercentage"))
            End If
            If Not (IsDBNull(dataReader("OSSFormulaId"))) Then
                oss_alm_subgrouppercentage.OSSFormulaId = CInt(dataReader("OSSFormulaId"))
            End If
            If Not (IsDBNull(dataReader("OSSFormulaPercentage"))) Then
                oss_alm_subgrouppercentage.OSSFormulaPercentage = CDec(dataReader("OSSFormulaPercentage"))
            End If
            If Not (IsDBNull(dataReader("CreatedBy"))) Then
                oss_alm_subgrouppercentage.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not (IsDBNull(dataReader("CreatedOn"))) Then
                oss_alm_subgrouppercentage.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
                oss_alm_subgrouppercentage.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
                oss_alm_subgrouppercentage.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            oss_alm_subgrouppercentageList.Add(oss_alm_subgrouppercentage)
        End While
        Return oss_alm_subgrouppercentageList
    End Function

    ''' <summary>
    ''' Copies each row into a new object by setting every public property from the column of the
    ''' same name. An empty table returns Nothing rather than an empty list, so callers must check
    ''' for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage)
        Dim propertyInfo() As System.Reflection.PropertyInfo
        Dim oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage
        Dim oss_alm_subgrouppercentageList As List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        oss_alm_subgrouppercentageList = New List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage)
        oss_alm_subgrouppercentage = New Pelravia.Bank.Model.oss_alm_SubGroupPercentage()
        ' The property list is read once from a temporary instance and reused for every row.
        propertyInfo = oss_alm_subgrouppercentage.[GetType]().GetProperties()
        Dim dr As DataRow
        For Each dr In dt.Rows
            oss_alm_subgrouppercentage = New Pelravia.Bank.Model.oss_alm_SubGroupPercentage()
            For Each pi As System.Reflection.PropertyInfo In propertyInfo
                ' Looking up a column name the table lacks makes the DataRow indexer throw
                ' ArgumentException, so the table needs a column for every public property of the
                ' model.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(oss_alm_subgrouppercentage, Nothing, Nothing)
                Else
                    ' The raw column value is assigned directly, so each column's runtime type
                    ' must be assignable to its property's type.
                    pi.SetValue(oss_alm_subgrouppercentage, dr(pi.Name), Nothing)
                End If
            Next pi
            oss_alm_subgrouppercentageList.Add(oss_alm_subgrouppercentage)
        Next
        oss_alm_subgrouppercentage = Nothing
        propertyInfo = Nothing
        Return oss_alm_subgrouppercentageList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item and one row per
    ''' item, in list order. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal oss_alm_subgrouppercentageList As List(Of Pelravia.Bank.Model.oss_alm_SubGroupPercentage)) As DataTable
        Dim propertyInfo() As System.Reflection.PropertyInfo
        Dim oss_alm_subgrouppercentage As Pelravia.Bank.Model.oss_alm_SubGroupPercentage
        Dim dt As DataTable
        If oss_alm_subgrouppercentageList.Count = 0 Then
            Return Nothing
        End If
        propertyInfo = oss_alm_subgrouppercentageList(0).[GetType]().GetProperties()
        dt = New DataTable()
        Dim i As Integer = 0
        While i < propertyInfo.Length
            Dim pi As System.Reflection.PropertyInfo = propertyInfo(i)
            ' DataColumn cannot use a Nullable(Of T) type, so a generic property gets its type
            ' argument instead. For example, System.Nullable`1[System.Int32] is cut at "[" to
            ' [System.Int32], the brackets are removed to give System.Int32, and Type.GetType
            ' resolves it without throwing and ignoring case.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            i = i + 1
        End While
        Dim dr As DataRow
        i = 0
        While i < oss_alm_subgrouppercentageList.Count
            oss_alm_subgrouppercentage = oss_alm_subgrouppercentageList(i)
            dr = dt.NewRow()
            For Each pi As System.Reflection.PropertyInfo In propertyInfo
                ' A property that is Nothing is stored as DBNull.Value, since a DataRow holds
                ' DBNull rather than Nothing for a missing value.
                If pi.GetValue(oss_alm_subgrouppercentage, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(oss_alm_subgrouppercentage, Nothing)
                End If
            Next pi
            dt.Rows.Add(dr)
            i = i + 1
        End While
        dr = Nothing
        propertyInfo = Nothing
        Return dt
    End Function
#End Region

End Class
End Namespace
