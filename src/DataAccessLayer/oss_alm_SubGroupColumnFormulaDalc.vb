#Region "Namespace"
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent
Imports System.Reflection
#End Region

Namespace DataAccessLayer
''' <summary>
''' Static data-access helper for the oss_alm_SubGroupColumnFormula table, turning
''' oss_alm_SubGroupColumnFormula entities into parameterised insert, update and delete statements,
''' and turning query results back into entities, lists or DataTables; it holds no state between
''' calls, and every database-facing method opens its own Database from a connection string name.
''' </summary>
Public Class oss_alm_SubGroupColumnFormulaDalc

#Region "Insert Method"
    ''' <summary>
    ''' This overload and the ones below fill in the missing arguments and pass them to the
    ''' four-argument Insert: Nothing for the transaction, String.Empty for the default connection,
    ''' and a throwaway local when the caller does not want the generated key back.
    ''' </summary>
    Public Shared Sub Insert(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula)
        Dim SubGroupColumnFormulaId As Int32 = 0
        Insert(oss_alm_subgroupcolumnformula, Nothing, String.Empty, SubGroupColumnFormulaId)
    End Sub
    Public Shared Sub Insert(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal connectionStringName As String)
        Dim SubGroupColumnFormulaId As Int32 = 0
        Insert(oss_alm_subgroupcolumnformula, Nothing, connectionStringName, SubGroupColumnFormulaId)
    End Sub
    ''' <summary>
    ''' The caller's variable receives the identity value produced by the insert, because it is
    ''' passed ByRef through to the full overload.
    ''' </summary>
    Public Shared Sub Insert(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByRef SubGroupColumnFormulaId As Int32)
        Insert(oss_alm_subgroupcolumnformula, Nothing, String.Empty, SubGroupColumnFormulaId)
    End Sub
    Public Shared Sub Insert(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal connectionStringName As String, ByRef SubGroupColumnFormulaId As Int32)
        Insert(oss_alm_subgroupcolumnformula, Nothing, connectionStringName, SubGroupColumnFormulaId)
    End Sub
    ''' <summary>
    ''' With a transaction the statement runs on the transaction's connection, and that connection
    ''' is left open when the method returns.
    ''' </summary>
    Public Shared Sub Insert(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal transaction As DbTransaction, ByRef SubGroupColumnFormulaId As Int32)
        Insert(oss_alm_subgroupcolumnformula, transaction, String.Empty, SubGroupColumnFormulaId)
    End Sub
    Public Shared Sub Insert(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim SubGroupColumnFormulaId As Int32 = 0
        Insert(oss_alm_subgroupcolumnformula, transaction, connectionStringName, SubGroupColumnFormulaId)
    End Sub
    Public Shared Sub Insert(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal transaction As DbTransaction)
        Dim SubGroupColumnFormulaId As Int32 = 0
        Insert(oss_alm_subgroupcolumnformula, transaction, String.Empty, SubGroupColumnFormulaId)
    End Sub
    ''' <summary>
    ''' Builds one insert batch for all nine data columns and reads back the new identity through
    ''' ExecuteScalar; SubGroupColumnFormulaId is never written, because the table generates it.
    ''' </summary>
    Public Shared Sub Insert(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SubGroupColumnFormulaId As Int32)
        Dim sqlCmd As System.Data.Common.DbCommand
        Dim genericDatabase As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so the
        ' overloads that pass String.Empty always use the configured default database.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlQuery As New StringBuilder

        Dim objectValue As Object
        sqlQuery.Append("insert into oss_alm_SubGroupColumnFormula(")
        ' The column list and the parameter placeholders below must stay in the same order,
        ' because the values are matched by position in the VALUES list.
        sqlQuery.Append("[SubGroupColumnId], [LinkColumnId], [ConstantValue], [OperatorId], [SeqNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so the same names are used both
        ' in the SQL text and in the AddInParameter calls, and the two must stay identical.
        sqlQuery.AppendFormat("{0}", genericDatabase.BuildParameterName("SubGroupColumnId"))
        sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("LinkColumnId"))
        sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("ConstantValue"))
        sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("OperatorId"))
        sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("SeqNo"))
        sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' Appending scope_identity() in the same batch makes the command return the identity
        ' created by this insert, which ExecuteScalar then picks up as its single result.
        sqlQuery.Append(" select scope_identity()")
        sqlCmd = genericDatabase.GetSqlStringCommand(sqlQuery.ToString())

        ' A property with no value becomes DBNull, so the column is stored as NULL; integer and
        ' decimal values are written exactly as given, with no sentinel check.
        If oss_alm_subgroupcolumnformula.SubGroupColumnId.HasValue Then
            objectValue = oss_alm_subgroupcolumnformula.SubGroupColumnId
        Else
            objectValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("SubGroupColumnId"), DbType.Int32, objectValue)

        If oss_alm_subgroupcolumnformula.LinkColumnId.HasValue Then
            objectValue = oss_alm_subgroupcolumnformula.LinkColumnId
        Else
            objectValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("LinkColumnId"), DbType.Int32, objectValue)

        If oss_alm_subgroupcolumnformula.ConstantValue.HasValue Then
            objectValue = oss_alm_subgroupcolumnformula.ConstantValue
        Else
            objectValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("ConstantValue"), DbType.Decimal, objectValue)

        If oss_alm_subgroupcolumnformula.OperatorId.HasValue Then
            objectValue = oss_alm_subgroupcolumnformula.OperatorId
        Else
            objectValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("OperatorId"), DbType.Int32, objectValue)

        If oss_alm_subgroupcolumnformula.SeqNo.HasValue Then
            objectValue = oss_alm_subgroupcolumnformula.SeqNo
        Else
            objectValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("SeqNo"), DbType.Int32, objectValue)

        If oss_alm_subgroupcolumnformula.CreatedBy.HasValue Then
            objectValue = oss_alm_subgroupcolumnformula.CreatedBy
        Else
            objectValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

        ' For the two date columns, DateTime.MinValue counts as no value as well: for example, a
        ' CreatedOn of 0001-01-01 is stored as NULL rather than as that date.
        If oss_alm_subgroupcolumnformula.CreatedOn.HasValue AndAlso oss_alm_subgroupcolumnformula.CreatedOn.Value <> DateTime.MinValue Then
            objectValue = oss_alm_subgroupcolumnformula.CreatedOn
        Else
            objectValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

        If oss_alm_subgroupcolumnformula.LastModifiedBy.HasValue Then
            objectValue = oss_alm_subgroupcolumnformula.LastModifiedBy
        Else
            objectValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

        If oss_alm_subgroupcolumnformula.LastModifiedOn.HasValue AndAlso oss_alm_subgroupcolumnformula.LastModifiedOn.Value <> DateTime.MinValue Then
            objectValue = oss_alm_subgroupcolumnformula.LastModifiedOn
        Else
            objectValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
        Try
            If transaction Is Nothing Then
                ' scope_identity() returns a numeric value, and CType narrows it to Integer; for
                ' example, a returned 17 sets SubGroupColumnFormulaId to 17.
                SubGroupColumnFormulaId = CType(genericDatabase.ExecuteScalar(sqlCmd), Integer)
            Else
                SubGroupColumnFormulaId = CType(genericDatabase.ExecuteScalar(sqlCmd, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            'If connection state is open close it
            If transaction Is Nothing Then
                If Not sqlCmd.Connection Is Nothing Then
                    If sqlCmd.Connection.State = ConnectionState.Open Then
                        sqlCmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update Method"

    ''' <summary>
    ''' The Update overloads forward to the four-argument form, and they pass Nothing as criteria
    ''' unless one is given, which makes the update target the entity's own SubGroupColumnFormulaId.
    ''' </summary>
    Public Shared Function Update(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula) As Integer
        Return Update(oss_alm_subgroupcolumnformula, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal transaction As DbTransaction) As Integer
        Return Update(oss_alm_subgroupcolumnformula, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(oss_alm_subgroupcolumnformula, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal criteria As String) As Integer
        Return Update(oss_alm_subgroupcolumnformula, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(oss_alm_subgroupcolumnformula, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(oss_alm_subgroupcolumnformula, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Returns the number of rows changed. A property that is Nothing is left out of the SET list
    ''' and its column stays untouched. A property holding its type's MinValue is written as NULL.
    ''' Any other value is written as given.
    ''' </summary>
    Public Shared Function Update(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim sqlCmd As System.Data.Common.DbCommand
        Dim genericDatabase As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlQuery As New StringBuilder

        ' Each clause adds a leading comma only when the builder already has text, so the first
        ' included column gets none; for example, with only LinkColumnId and SeqNo set, the list
        ' becomes "LinkColumnId = @LinkColumnId, SeqNo = @SeqNo" under SQL Server naming.
        If oss_alm_subgroupcolumnformula.SubGroupColumnId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("SubGroupColumnId = {0}", genericDatabase.BuildParameterName("SubGroupColumnId"))
        End If
        If oss_alm_subgroupcolumnformula.LinkColumnId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LinkColumnId = {0}", genericDatabase.BuildParameterName("LinkColumnId"))
        End If
        If oss_alm_subgroupcolumnformula.ConstantValue IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("ConstantValue = {0}", genericDatabase.BuildParameterName("ConstantValue"))
        End If
        If oss_alm_subgroupcolumnformula.OperatorId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("OperatorId = {0}", genericDatabase.BuildParameterName("OperatorId"))
        End If
        If oss_alm_subgroupcolumnformula.SeqNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("SeqNo = {0}", genericDatabase.BuildParameterName("SeqNo"))
        End If
        If oss_alm_subgroupcolumnformula.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", genericDatabase.BuildParameterName("CreatedBy"))
        End If
        If oss_alm_subgroupcolumnformula.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", genericDatabase.BuildParameterName("CreatedOn"))
        End If
        If oss_alm_subgroupcolumnformula.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
        End If
        If oss_alm_subgroupcolumnformula.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
        End If

        ' If no property has a value, there is nothing to set, so the method returns 0 without
        ' contacting the database.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the update is keyed on SubGroupColumnFormulaId. A criteria string is
        ' appended as-is after WHERE, so it must be a complete SQL condition, and it can match
        ' many rows.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  SubGroupColumnFormulaId = {0}", genericDatabase.BuildParameterName("SubGroupColumnFormulaId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set" prefix is inserted only now, because the comma and empty checks
        ' above depend on the builder holding nothing but the SET list.
        sqlQuery.Insert(0, "update oss_alm_SubGroupColumnFormula set ")
        sqlCmd = genericDatabase.GetSqlStringCommand(sqlQuery.ToString())
        ' Parameters are added only for the properties included in the SET list, so the parameter
        ' set always matches the placeholders; a value of Integer.MinValue is sent as DBNull,
        ' which clears the column.
        If oss_alm_subgroupcolumnformula.SubGroupColumnId IsNot Nothing Then
            If oss_alm_subgroupcolumnformula.SubGroupColumnId.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("SubGroupColumnId"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("SubGroupColumnId"), DbType.Int32, oss_alm_subgroupcolumnformula.SubGroupColumnId)
            End If
        End If
        If oss_alm_subgroupcolumnformula.LinkColumnId IsNot Nothing Then
            If oss_alm_subgroupcolumnformula.LinkColumnId.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("LinkColumnId"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("LinkColumnId"), DbType.Int32, oss_alm_subgroupcolumnformula.LinkColumnId)
            End If
        End If
        ' The decimal column uses Decimal.MinValue as its clear-to-NULL sentinel, and the date
        ' columns below use DateTime.MinValue.
        If oss_alm_subgroupcolumnformula.ConstantValue IsNot Nothing Then
            If oss_alm_subgroupcolumnformula.ConstantValue.Value = Decimal.MinValue Then
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("ConstantValue"), DbType.Decimal, DBNull.Value)
            Else
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("ConstantValue"), DbType.Decimal, oss_alm_subgroupcolumnformula.ConstantValue)
            End If
        End If
        If oss_alm_subgroupcolumnformula.OperatorId IsNot Nothing Then
            If oss_alm_subgroupcolumnformula.OperatorId.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("OperatorId"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("OperatorId"), DbType.Int32, oss_alm_subgroupcolumnformula.OperatorId)
            End If
        End If
        If oss_alm_subgroupcolumnformula.SeqNo IsNot Nothing Then
            If oss_alm_subgroupcolumnformula.SeqNo.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("SeqNo"), DbType.Int32, oss_alm_subgroupcolumnformula.SeqNo)
            End If
        End If
        If oss_alm_subgroupcolumnformula.CreatedBy IsNot Nothing Then
            If oss_alm_subgroupcolumnformula.CreatedBy.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, oss_alm_subgroupcolumnformula.CreatedBy)
            End If
        End If
        If oss_alm_subgroupcolumnformula.CreatedOn IsNot Nothing Then
            If oss_alm_subgroupcolumnformula.CreatedOn.Value = DateTime.MinValue Then
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, oss_alm_subgroupcolumnformula.CreatedOn)
            End If
        End If
        If oss_alm_subgroupcolumnformula.LastModifiedBy IsNot Nothing Then
            If oss_alm_subgroupcolumnformula.LastModifiedBy.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, oss_alm_subgroupcolumnformula.LastModifiedBy)
            End If
        End If
        If oss_alm_subgroupcolumnformula.LastModifiedOn IsNot Nothing Then
            If oss_alm_subgroupcolumnformula.LastModifiedOn.Value = DateTime.MinValue Then
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, oss_alm_subgroupcolumnformula.LastModifiedOn)
            End If
        End If
        ' The key parameter is needed only when the default key-based WHERE clause was used; with
        ' caller criteria there is no placeholder to bind.
        If String.IsNullOrEmpty(criteria) Then
            genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("SubGroupColumnFormulaId"), DbType.Int32, oss_alm_subgroupcolumnformula.SubGroupColumnFormulaId)
        End If
        Try
            Dim rowsAffected As Integer
            ' ExecuteNonQuery returns the rows matched by the WHERE clause; a key that matches no
            ' row gives 0 and raises no error.
            If transaction Is Nothing Then
                rowsAffected = CType(genericDatabase.ExecuteNonQuery(sqlCmd), Int32)
            Else
                rowsAffected = CType(genericDatabase.ExecuteNonQuery(sqlCmd, transaction), Int32)
            End If
            Return rowsAffected
        Catch ex As Exception
            Throw ex
        Finally
            'If connection state is open close it
            If transaction Is Nothing Then
                If Not sqlCmd.Connection Is Nothing Then
                    If sqlCmd.Connection.State = ConnectionState.Open Then
                        sqlCmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "Delete Overloaded Methods"
    ''' <summary>
    ''' The entity-based Delete overloads remove the row identified by the entity's
    ''' SubGroupColumnFormulaId, because they pass Nothing as criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula) As Integer
        Return Delete(oss_alm_subgroupcolumnformula, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal transaction As DbTransaction) As Integer
        Return Delete(oss_alm_subgroupcolumnformula, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(oss_alm_subgroupcolumnformula, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria-based overloads pass Nothing for the entity, so they depend on a non-empty
    ''' criteria string; with empty criteria, the full method reads the key from that Nothing
    ''' entity.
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
#End Region

#Region "Delete Method"
    ''' <summary>
    ''' Deletes either the single row keyed by the entity's SubGroupColumnFormulaId or every row
    ''' matching the raw criteria condition, and returns how many rows were removed.
    ''' </summary>
    Public Shared Function Delete(ByVal oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim sqlCmd As System.Data.Common.DbCommand
        Dim genericDatabase As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlQuery As New StringBuilder
        sqlQuery.AppendFormat("delete from oss_alm_SubGroupColumnFormula")
        If String.IsNullOrEmpty(criteria) Then
            ' When criteria is empty, the entity supplies the key, so it must not be Nothing at
            ' that point.
            sqlQuery.AppendFormat(" where SubGroupColumnFormulaId =  {0}", genericDatabase.BuildParameterName("SubGroupColumnFormulaId"))
        Else
            ' The criteria text becomes the whole WHERE condition; for example, "SubGroupColumnId
            ' = 3" deletes every formula row of that sub-group column.
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        sqlCmd = genericDatabase.GetSqlStringCommand(sqlQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            genericDatabase.AddInParameter(sqlCmd, genericDatabase.BuildParameterName("SubGroupColumnFormulaId"), DbType.Int32, oss_alm_subgroupcolumnformula.SubGroupColumnFormulaId)
        End If

        Try
            Dim rowsAffected As Integer
            If transaction Is Nothing Then
                rowsAffected = CType(genericDatabase.ExecuteNonQuery(sqlCmd), Int32)
            Else
                rowsAffected = CType(genericDatabase.ExecuteNonQuery(sqlCmd, transaction), Int32)
            End If
            Return rowsAffected
        Catch ex As Exception
            Throw ex
        Finally
            'If connection state is open close it
            If transaction Is Nothing Then
                If Not sqlCmd.Connection Is Nothing Then
                    If sqlCmd.Connection.State = ConnectionState.Open Then
                        sqlCmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region


#Region "Retrieve Method"
    ''' <summary>
    ''' This method uses a supplied criteria and retrieves data from the table into a List of oss_alm_SubGroupColumnFormula entites. 
    ''' </summary>
    ''' <param name="criteria">Specifies the criteria to be used in the SQL Where Clause. If blank, no criteria is applied and entire data is retrieved.</param>
    ''' <param name="connectionStringName">Specifies the connection string to be used to connect to the database.</param>
    ''' <returns>List(of oss_alm_SubGroupColumnFormula)</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of oss_alm_SubGroupColumnFormula)
        ' Every column is selected, and BuildList then reads the columns it knows by name; with no
        ' criteria, the whole table is returned.
        Dim sql As String = "select * from oss_alm_SubGroupColumnFormula"
        If Not String.IsNullOrEmpty(criteria) Then
            sql += String.Concat(" where ", criteria)
        End If

        Dim genericDatabase As Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' The reader is materialised into a list inside the Try, so the rows are fully
            ' consumed before the Finally block closes the reader.
            dataReader = CType(genericDatabase.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Close the reader
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses no filter and the default connection, so it loads every row in the table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of oss_alm_SubGroupColumnFormula)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of oss_alm_SubGroupColumnFormula)
        Return Retrieve(criteria, String.Empty)
    End Function
    ''' <summary>
    ''' This method uses a supplied primary key and retrieves data from the table into a oss_alm_SubGroupColumnFormula entity. 
    ''' </summary>
    ''' <param name="subgroupcolumnformulaid">Specifies the key to be used in the SQL Where Clause.</param>
    ''' <param name="connectionStringName">Specifies the connection string to be used to connect to the database.</param>
    ''' <returns>oss_alm_SubGroupColumnFormula</returns>
    Public Shared Function RetrieveByKey(ByVal subgroupcolumnformulaid As Int32, ByVal connectionStringName As String) As oss_alm_SubGroupColumnFormula
        ' The integer key is formatted into a criteria string; for example, 42 gives
        ' "SubGroupColumnFormulaId = 42", which goes through the ordinary Retrieve path.
        Dim criteria As String = String.Format("SubGroupColumnFormulaId = {0}", subgroupcolumnformulaid, connectionStringName)
        Dim oss_alm_subgroupcolumnformulaList As List(Of oss_alm_SubGroupColumnFormula) = Retrieve(criteria, connectionStringName)
        ' No match returns Nothing. If more than one row matched, only the first row read would be
        ' returned.
        If oss_alm_subgroupcolumnformulaList.Count = 0 Then
            Return Nothing
        End If
        Return oss_alm_subgroupcolumnformulaList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal subgroupcolumnformulaid As Int32) As oss_alm_SubGroupColumnFormula
        Return RetrieveByKey(subgroupcolumnformulaid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new entity by column name. A DBNull column leaves the property at
    ''' its default, so nullable properties stay Nothing. An empty result gives an empty list, not
    ''' Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of oss_alm_SubGroupColumnFormula)
        Dim oss_alm_subgroupcolumnformulaList As New List(Of oss_alm_SubGroupColumnFormula)
        Dim oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula
        While dataReader.Read()
            oss_alm_subgroupcolumnformula = New oss_alm_SubGroupColumnFormula()
            ' Each column is cast to its target type directly, so the database column types must
            ' match Int32, Decimal and DateTime, or the cast throws.
            If Not IsDBNull(dataReader("SubGroupColumnFormulaId")) Then oss_alm_subgroupcolumnformula.SubGroupColumnFormulaId = CType(dataReader("SubGroupColumnFormulaId"), Int32)
            If Not IsDBNull(dataReader("SubGroupColumnId")) Then oss_alm_subgroupcolumnformula.SubGroupColumnId = CType(dataReader("SubGroupColumnId"), Int32)
            If Not IsDBNull(dataReader("LinkColumnId")) Then oss_alm_subgroupcolumnformula.LinkColumnId = CType(dataReader("LinkColumnId"), Int32)
            If Not IsDBNull(dataReader("ConstantValue")) Then oss_alm_subgroupcolumnformula.ConstantValue = CType(dataReader("ConstantValue"), Decimal)
            If Not IsDBNull(dataReader("OperatorId")) Then oss_alm_subgroupcolumnformula.OperatorId = CType(dataReader("OperatorId"), Int32)
            If Not IsDBNull(dataReader("SeqNo")) Then oss_alm_subgroupcolumnformula.SeqNo = CType(dataReader("SeqNo"), Int32)
            If Not IsDBNull(dataReader("CreatedBy")) Then oss_alm_subgroupcolumnformula.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            If Not IsDBNull(dataReader("CreatedOn")) Then oss_alm_subgroupcolumnformula.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then oss_alm_subgroupcolumnformula.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then oss_alm_subgroupcolumnformula.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            oss_alm_subgroupcolumnformulaList.Add(oss_alm_subgroupcolumnformula)
        End While
        Return oss_alm_subgroupcolumnformulaList
    End Function

    ''' <summary>
    ''' Fills entities from a DataTable by reflection. Unlike BuildList, an empty table returns
    ''' Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of oss_alm_SubGroupColumnFormula)
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim oss_alm_subgroupcolumnformulaList As New List(Of oss_alm_SubGroupColumnFormula)
            Dim oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula = New oss_alm_SubGroupColumnFormula()
            ' The property list is read once from a sample instance and reused for every row, so
            ' every public property must have a column of the same name in the table.
            Dim properties As PropertyInfo() = oss_alm_subgroupcolumnformula.[GetType]().GetProperties()

            Dim dataRow As DataRow
            For iRowCounter As Integer = 0 To dt.Rows.Count - 1
                dataRow = dt.Rows(iRowCounter)

                oss_alm_subgroupcolumnformula = New oss_alm_SubGroupColumnFormula()

                For Each propertyInfo As PropertyInfo In properties
                    ' Indexing the row by property name throws if the table has no such column;
                    ' DBNull values become Nothing on the property.
                    If dataRow(propertyInfo.Name) Is DBNull.Value Then

                        propertyInfo.SetValue(oss_alm_subgroupcolumnformula, Nothing, Nothing)
                    Else
                        ' The raw cell value is assigned without conversion, so each column's type
                        ' must be assignable to its property's type.
                        propertyInfo.SetValue(oss_alm_subgroupcolumnformula, dataRow(propertyInfo.Name), Nothing)
                    End If
                Next
                oss_alm_subgroupcolumnformulaList.Add(oss_alm_subgroupcolumnformula)
            Next
            oss_alm_subgroupcolumnformula = Nothing
            properties = Nothing
            Return oss_alm_subgroupcolumnformulaList
        End If
    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns mirror the public properties of the first entity. An empty
    ''' list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal oss_alm_subgroupcolumnformulaList As List(Of oss_alm_SubGroupColumnFormula)) As DataTable
        If oss_alm_subgroupcolumnformulaList.Count = 0 Then
            Return Nothing
        Else
            Dim properties As PropertyInfo() = oss_alm_subgroupcolumnformulaList(0).[GetType]().GetProperties()
            Dim oss_alm_subgroupcolumnformulaDataTable As New DataTable()
            Dim dataRow As DataRow


            Dim i As Integer = 0
            Do While i < properties.Length
                Dim propertyInfo As PropertyInfo = properties(i)
                ' DataColumn cannot take a Nullable type, so for generic properties the inner type
                ' name is extracted. For example, "System.Nullable`1[System.Int32]" is cut at "["
                ' and stripped of brackets to give "System.Int32", which Type.GetType resolves,
                ' ignoring case and without throwing.
                If propertyInfo.PropertyType.IsGenericType Then
                    oss_alm_subgroupcolumnformulaDataTable.Columns.Add(New DataColumn(propertyInfo.Name, System.Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' A non-generic property keeps its own type as the column type.
                    oss_alm_subgroupcolumnformulaDataTable.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If
                i += 1
            Loop

            i = 0
            Do While i < oss_alm_subgroupcolumnformulaList.Count
                Dim oss_alm_subgroupcolumnformula As oss_alm_SubGroupColumnFormula = oss_alm_subgroupcolumnformulaList(i)
                dataRow = oss_alm_subgroupcolumnformulaDataTable.NewRow()

                For Each propertyInfo As PropertyInfo In properties
                    ' A Nothing property is stored as DBNull, since a DataRow cell cannot hold
                    ' Nothing. Other values are copied as they are, so each row keeps the same
                    ' column order as the property array.
                    If propertyInfo.GetValue(oss_alm_subgroupcolumnformula, Nothing) Is Nothing Then

                        dataRow(propertyInfo.Name) = DBNull.Value
                    Else
                        dataRow(propertyInfo.Name) = propertyInfo.GetValue(oss_alm_subgroupcolumnformula, Nothing)
                    End If
                Next
                oss_alm_subgroupcolumnformulaDataTable.Rows.Add(dataRow)
                i += 1
            Loop
            dataRow = Nothing
            properties = Nothing
            Return oss_alm_subgroupcolumnformulaDataTable
        End If
    End Function

#End Region


End Class
End Namespace
