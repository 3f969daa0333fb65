Imports System
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
''' <summary>
''' Maps psd_BGAppraisalConfig objects to the psd_BGAppraisalConfig table through shared methods
''' only. No instance state is kept, and every call resolves its own Database. Each operation has
''' thin overloads that fill in defaults and forward to one worker. An empty connection name means
''' the name from ConfigManager, and a Nothing transaction means the call runs on its own
''' connection. Nullable entity properties act as "not supplied" markers, which Insert turns into
''' NULL and Update turns into a skipped column.
''' </summary>
Public Class psd_BGAppraisalConfigDalc

#Region " Insert Single "

    ''' <summary>
    ''' Inserts with the default connection and no transaction. The generated key lands in a local
    ''' and is discarded, so callers who need it must use an overload with a ByRef key.
    ''' </summary>
    Public Shared Sub Insert(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig)

        Dim BGAppraisalConfigId As Integer = 0
        Insert(psd_bgappraisalconfig, Nothing, String.Empty, BGAppraisalConfigId)

    End Sub

    Public Shared Sub Insert(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal connectionStringName As String)

        Dim BGAppraisalConfigId As Integer = 0
        Insert(psd_bgappraisalconfig, Nothing, connectionStringName, BGAppraisalConfigId)

    End Sub

    ''' <summary>
    ''' Returns the new identity through the ByRef argument, using the default connection and no
    ''' transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByRef BGAppraisalConfigId As Integer)

        Insert(psd_bgappraisalconfig, Nothing, String.Empty, BGAppraisalConfigId)

    End Sub

    Public Shared Sub Insert(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal connectionStringName As String, ByRef BGAppraisalConfigId As Integer)

        Insert(psd_bgappraisalconfig, Nothing, connectionStringName, BGAppraisalConfigId)

    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction, so the insert commits or rolls back with the caller's
    ''' other work. The connection name stays empty, so the worker still builds its Database from
    ''' the ConfigManager name to prepare the command.
    ''' </summary>
    Public Shared Sub Insert(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal transaction As DbTransaction, ByRef BGAppraisalConfigId As Integer)

        Insert(psd_bgappraisalconfig, transaction, String.Empty, BGAppraisalConfigId)

    End Sub

    Public Shared Sub Insert(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim BGAppraisalConfigId As Integer = 0
        Insert(psd_bgappraisalconfig, transaction, connectionStringName, BGAppraisalConfigId)

    End Sub

    ''' <summary>
    ''' Inserts inside the caller's transaction without reporting the new key back.
    ''' </summary>
    Public Shared Sub Insert(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal transaction As DbTransaction)

        Dim BGAppraisalConfigId As Integer = 0
        Insert(psd_bgappraisalconfig, transaction, String.Empty, BGAppraisalConfigId)

    End Sub

    ''' <summary>
    ''' Builds one parameterised INSERT followed by select scope_identity(), so a single
    ''' ExecuteScalar both writes the row and returns the identity assigned in this scope.
    ''' BGAppraisalConfigId is absent from the column list because the database generates it. The
    ''' entity must not be Nothing, since every property is read. Exceptions from execution are
    ''' rethrown to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BGAppraisalConfigId As Integer)

        'Obtain a database instance
        Dim sharedDB As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. Update,
        ' Delete and Retrieve repeat the same rule.
        If String.IsNullOrEmpty(connectionStringName) Then
            sharedDB = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sharedDB = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'Create a wrapper for the sql command
        Dim sp_inspsd_bgappraisalconfig As DbCommand
        Dim ob As Object
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into psd_BGAppraisalConfig(")
        ' The VALUES list is positional, so this column order must match the order of the
        ' placeholders appended below. Adding a column means editing both lists and adding a
        ' parameter.
        sqlCommand.Append("[SheetNo], [HeadId], [HeadName], [FieldName], [ControlName], [RowNo], [ColNo], [ColSeq], [IsBold], [IsFormulaField], [Enabled], [ReadOnly], [Caption]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, e.g. SheetNo becomes @SheetNo
        ' on SQL Server. The same call is used when adding the parameters, so the names in the
        ' text and the parameter collection match.
        sqlCommand.AppendFormat("{0}", sharedDB.BuildParameterName("SheetNo"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("HeadId"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("HeadName"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("FieldName"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("ControlName"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("RowNo"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("ColNo"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("ColSeq"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("IsBold"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("IsFormulaField"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("Enabled"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("ReadOnly"))
        sqlCommand.AppendFormat(",{0}", sharedDB.BuildParameterName("Caption"))
        sqlCommand.Append(")")
        ' Appended to the same batch so the identity is read in the same scope as the insert.
        ' scope_identity() yields a numeric value, which the CType below converts to Integer, e.g.
        ' 57 becomes 57.
        sqlCommand.Append(" select scope_identity()")
        sp_inspsd_bgappraisalconfig = sharedDB.GetSqlStringCommand(sqlCommand.ToString)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.SheetNo Is Nothing Then
            ob = psd_bgappraisalconfig.SheetNo
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("SheetNo"), DbType.Int32, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.HeadId Is Nothing Then
            ob = psd_bgappraisalconfig.HeadId
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("HeadId"), DbType.Int32, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.HeadName Is Nothing Then
            ' An empty string is not Nothing, so it is stored as an empty string rather than NULL.
            ob = psd_bgappraisalconfig.HeadName
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("HeadName"), DbType.String, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.FieldName Is Nothing Then
            ob = psd_bgappraisalconfig.FieldName
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("FieldName"), DbType.String, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.ControlName Is Nothing Then
            ob = psd_bgappraisalconfig.ControlName
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("ControlName"), DbType.String, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.RowNo Is Nothing Then
            ob = psd_bgappraisalconfig.RowNo
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("RowNo"), DbType.Int32, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.ColNo Is Nothing Then
            ob = psd_bgappraisalconfig.ColNo
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("ColNo"), DbType.Int32, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.ColSeq Is Nothing Then
            ob = psd_bgappraisalconfig.ColSeq
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("ColSeq"), DbType.Int32, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.IsBold Is Nothing Then
            ' Flag-like columns such as IsBold are passed as Int32, so they hold whatever integer
            ' the entity carries rather than a Boolean.
            ob = psd_bgappraisalconfig.IsBold
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("IsBold"), DbType.Int32, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.IsFormulaField Is Nothing Then
            ob = psd_bgappraisalconfig.IsFormulaField
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("IsFormulaField"), DbType.Int32, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.Enabled Is Nothing Then
            ob = psd_bgappraisalconfig.Enabled
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("Enabled"), DbType.Int32, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.ReadOnly Is Nothing Then
            ob = psd_bgappraisalconfig.ReadOnly
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("ReadOnly"), DbType.Int32, ob)

        'Add the input parameter Value 
        If Not psd_bgappraisalconfig.Caption Is Nothing Then
            ob = psd_bgappraisalconfig.Caption
        Else
            ob = DBNull.Value
        End If
        sharedDB.AddInParameter(sp_inspsd_bgappraisalconfig, sharedDB.BuildParameterName("Caption"), DbType.String, ob)


        ' With no transaction the Database uses its own connection. With a transaction, the
        ' command runs on that transaction's connection.
        Try
            If transaction Is Nothing Then
                ' The ByRef key is assigned only when execution succeeds. If it throws, the key
                ' keeps the value the caller passed in.
                BGAppraisalConfigId = CType(sharedDB.ExecuteScalar(sp_inspsd_bgappraisalconfig), Integer)
            Else
                BGAppraisalConfigId = CType(sharedDB.ExecuteScalar(sp_inspsd_bgappraisalconfig, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            'Close connection if opened
            If transaction Is Nothing Then
                ' A transaction's connection is left open because the caller still needs it to
                ' commit or roll back. Only a command that ran on its own has a still-open
                ' connection closed.
                If (Not sp_inspsd_bgappraisalconfig.Connection Is Nothing AndAlso sp_inspsd_bgappraisalconfig.Connection.State = ConnectionState.Open) Then
                    sp_inspsd_bgappraisalconfig.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region " Update Single "

    ''' <summary>
    ''' Updates by primary key with the default connection and no transaction. Returns the rows
    ''' affected, which is 0 when no property was set.
    ''' </summary>
    Public Shared Function Update(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig) As Integer

        Dim affectedRows As Integer = Update(psd_bgappraisalconfig, Nothing, Nothing, String.Empty)

        Return affectedRows

    End Function

    ''' <summary>
    ''' The transaction goes in the third slot of the worker, after criteria, which is Nothing so
    ''' the key condition is used.
    ''' </summary>
    Public Shared Function Update(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal transaction As DbTransaction) As Integer

        Dim affectedRows As Integer = Update(psd_bgappraisalconfig, Nothing, transaction, String.Empty)

        Return affectedRows

    End Function

    ''' <summary>
    ''' The worker expects arguments in the order entity, criteria, transaction, connection name.
    ''' Criteria is Nothing here, so the row is chosen by key.
    ''' </summary>
    Public Shared Function Update(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim affectedRows As Integer = Update(psd_bgappraisalconfig, Nothing, transaction, connectionStringName)

        Return affectedRows

    End Function


    ''' <summary>
    ''' Supplied criteria replaces the key condition, so one call can give every matching row the
    ''' same values.
    ''' </summary>
    Public Shared Function Update(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal criteria As String) As Integer

        Dim affectedRows As Integer = Update(psd_bgappraisalconfig, criteria, Nothing, String.Empty)

        Return affectedRows

    End Function

    Public Shared Function Update(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim affectedRows As Integer = Update(psd_bgappraisalconfig, criteria, Nothing, connectionStringName)

        Return affectedRows

    End Function


    ''' <summary>
    ''' Applies the criteria-based update inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Dim affectedRows As Integer = Update(psd_bgappraisalconfig, criteria, transaction, String.Empty)

        Return affectedRows

    End Function


    ''' <summary>
    ''' Builds a SET clause only from properties that are not Nothing, so a partly filled entity
    ''' changes just those columns and leaves the rest as stored. Nothing means "leave the column
    ''' unchanged", and Int32.MinValue on an integer property means "set it to NULL". String
    ''' properties have no NULL marker, so this method can overwrite them but cannot clear them.
    ''' Returns the count reported by ExecuteNonQuery.
    ''' </summary>
    Public Shared Function Update(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Obtain a database instance
        Dim sharedDB As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            sharedDB = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sharedDB = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'Create a wrapper for the sql command and build cols
        Dim sp_updpsd_bgappraisalconfig As DbCommand
        Dim sqlCommand As New StringBuilder
        ' The separator is added only when the builder already holds something, so the first
        ' assigned column has no leading comma. For example, with only HeadId and Caption set, the
        ' clause becomes "HeadId = @HeadId, Caption = @Caption".
        If Not psd_bgappraisalconfig.SheetNo Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SheetNo = {0}", sharedDB.BuildParameterName("SheetNo"))
        End If
        If Not psd_bgappraisalconfig.HeadId Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("HeadId = {0}", sharedDB.BuildParameterName("HeadId"))
        End If
        If Not psd_bgappraisalconfig.HeadName Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("HeadName = {0}", sharedDB.BuildParameterName("HeadName"))
        End If
        If Not psd_bgappraisalconfig.FieldName Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("FieldName = {0}", sharedDB.BuildParameterName("FieldName"))
        End If
        If Not psd_bgappraisalconfig.ControlName Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ControlName = {0}", sharedDB.BuildParameterName("ControlName"))
        End If
        If Not psd_bgappraisalconfig.RowNo Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("RowNo = {0}", sharedDB.BuildParameterName("RowNo"))
        End If
        If Not psd_bgappraisalconfig.ColNo Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ColNo = {0}", sharedDB.BuildParameterName("ColNo"))
        End If
        If Not psd_bgappraisalconfig.ColSeq Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ColSeq = {0}", sharedDB.BuildParameterName("ColSeq"))
        End If
        If Not psd_bgappraisalconfig.IsBold Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsBold = {0}", sharedDB.BuildParameterName("IsBold"))
        End If
        If Not psd_bgappraisalconfig.IsFormulaField Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsFormulaField = {0}", sharedDB.BuildParameterName("IsFormulaField"))
        End If
        If Not psd_bgappraisalconfig.Enabled Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Enabled = {0}", sharedDB.BuildParameterName("Enabled"))
        End If
        If Not psd_bgappraisalconfig.ReadOnly Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ReadOnly = {0}", sharedDB.BuildParameterName("ReadOnly"))
        End If
        If Not psd_bgappraisalconfig.Caption Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Caption = {0}", sharedDB.BuildParameterName("Caption"))
        End If

        ' When no property is set there is nothing to update. Returning 0 here avoids sending an
        ' UPDATE with an empty SET list, and no command is created.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        'Append the where clause based on primary key column(s)
        If String.IsNullOrEmpty(criteria) Then
            ' With no criteria, the row is chosen by the entity's BGAppraisalConfigId, which is
            ' bound as a parameter further down.
            sqlCommand.AppendFormat("  where  BGAppraisalConfigId = {0}", sharedDB.BuildParameterName("BGAppraisalConfigId"))
        Else
            ' Criteria text is appended as written, not as parameters, so any values it compares
            ' against must already be written as SQL literals by the caller.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE keyword is prefixed last because the SET list had to be built first to know
        ' whether it was empty. For example, the final text becomes "update psd_BGAppraisalConfig
        ' set HeadId = @HeadId  where  BGAppraisalConfigId = @BGAppraisalConfigId".
        sqlCommand.Insert(0, "update psd_BGAppraisalConfig set ")

        sp_updpsd_bgappraisalconfig = sharedDB.GetSqlStringCommand(sqlCommand.ToString)

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.SheetNo Is Nothing Then
            ' Parameters are added under exactly the same conditions as the SET fragments above,
            ' so every placeholder has one parameter. Changing one condition without the other
            ' would leave a placeholder unbound or a parameter unused. Inside this branch the
            ' value is known to be present, so the MinValue test is a plain integer comparison.
            If psd_bgappraisalconfig.SheetNo = Int32.MinValue Then '--Min value set for nullable columns
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("SheetNo"), DbType.Int32, DBNull.Value)
            Else
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("SheetNo"), DbType.Int32, psd_bgappraisalconfig.SheetNo)
            End If
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.HeadId Is Nothing Then
            If psd_bgappraisalconfig.HeadId = Int32.MinValue Then '--Min value set for nullable columns
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("HeadId"), DbType.Int32, DBNull.Value)
            Else
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("HeadId"), DbType.Int32, psd_bgappraisalconfig.HeadId)
            End If
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.HeadName Is Nothing Then
            ' A string that is not Nothing, even an empty one, is written as given.
            sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("HeadName"), DbType.String, psd_bgappraisalconfig.HeadName)
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.FieldName Is Nothing Then
            sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("FieldName"), DbType.String, psd_bgappraisalconfig.FieldName)
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.ControlName Is Nothing Then
            sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("ControlName"), DbType.String, psd_bgappraisalconfig.ControlName)
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.RowNo Is Nothing Then
            If psd_bgappraisalconfig.RowNo = Int32.MinValue Then '--Min value set for nullable columns
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("RowNo"), DbType.Int32, DBNull.Value)
            Else
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("RowNo"), DbType.Int32, psd_bgappraisalconfig.RowNo)
            End If
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.ColNo Is Nothing Then
            If psd_bgappraisalconfig.ColNo = Int32.MinValue Then '--Min value set for nullable columns
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("ColNo"), DbType.Int32, DBNull.Value)
            Else
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("ColNo"), DbType.Int32, psd_bgappraisalconfig.ColNo)
            End If
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.ColSeq Is Nothing Then
            If psd_bgappraisalconfig.ColSeq = Int32.MinValue Then '--Min value set for nullable columns
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("ColSeq"), DbType.Int32, DBNull.Value)
            Else
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("ColSeq"), DbType.Int32, psd_bgappraisalconfig.ColSeq)
            End If
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.IsBold Is Nothing Then
            If psd_bgappraisalconfig.IsBold = Int32.MinValue Then '--Min value set for nullable columns
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("IsBold"), DbType.Int32, DBNull.Value)
            Else
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("IsBold"), DbType.Int32, psd_bgappraisalconfig.IsBold)
            End If
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.IsFormulaField Is Nothing Then
            If psd_bgappraisalconfig.IsFormulaField = Int32.MinValue Then '--Min value set for nullable columns
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("IsFormulaField"), DbType.Int32, DBNull.Value)
            Else
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("IsFormulaField"), DbType.Int32, psd_bgappraisalconfig.IsFormulaField)
            End If
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.Enabled Is Nothing Then
            If psd_bgappraisalconfig.Enabled = Int32.MinValue Then '--Min value set for nullable columns
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("Enabled"), DbType.Int32, DBNull.Value)
            Else
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("Enabled"), DbType.Int32, psd_bgappraisalconfig.Enabled)
            End If
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.ReadOnly Is Nothing Then
            If psd_bgappraisalconfig.ReadOnly = Int32.MinValue Then '--Min value set for nullable columns
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("ReadOnly"), DbType.Int32, DBNull.Value)
            Else
                sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("ReadOnly"), DbType.Int32, psd_bgappraisalconfig.ReadOnly)
            End If
        End If

        'Add the input parameter Value
        If Not psd_bgappraisalconfig.Caption Is Nothing Then
            sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("Caption"), DbType.String, psd_bgappraisalconfig.Caption)
        End If


        ' The key parameter is bound only when the key condition was used. With criteria, the
        ' entity's BGAppraisalConfigId plays no part.
        If String.IsNullOrEmpty(criteria) Then
            'Add the input parameter Value
            sharedDB.AddInParameter(sp_updpsd_bgappraisalconfig, sharedDB.BuildParameterName("BGAppraisalConfigId"), DbType.Int32, psd_bgappraisalconfig.BGAppraisalConfigId)
        End If

        Dim affectedRows As Integer
        ' Same connection rule as Insert. In Finally, a transaction's connection is left open;
        ' otherwise an open command connection is closed.
        Try

            If transaction Is Nothing Then
                affectedRows = sharedDB.ExecuteNonQuery(sp_updpsd_bgappraisalconfig)
            Else
                affectedRows = sharedDB.ExecuteNonQuery(sp_updpsd_bgappraisalconfig, transaction)
            End If
            Return affectedRows
        Catch ex As Exception
            Throw ex
        Finally
            'Close connection if opened
            If transaction Is Nothing Then
                If (Not sp_updpsd_bgappraisalconfig.Connection Is Nothing AndAlso sp_updpsd_bgappraisalconfig.Connection.State = ConnectionState.Open) Then
                    sp_updpsd_bgappraisalconfig.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " Delete "

    ''' <summary>
    ''' Deletes the row whose key matches the entity's BGAppraisalConfigId, on the default
    ''' connection and without a transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig) As Integer
        Dim affectedRows As Integer = Delete(psd_bgappraisalconfig, Nothing, Nothing, String.Empty)

        Return affectedRows
    End Function


    ''' <summary>
    ''' Deletes by the entity's key inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Delete(psd_bgappraisalconfig, Nothing, transaction, String.Empty)

        Return affectedRows
    End Function


    Public Shared Function Delete(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim affectedRows As Integer = Delete(psd_bgappraisalconfig, Nothing, transaction, connectionStringName)

        Return affectedRows
    End Function


    ''' <summary>
    ''' Deletes every row matching the criteria text. The entity is Nothing, which works only
    ''' because the worker does not read the key when criteria is given. An empty criteria string
    ''' here makes the worker read the key of a Nothing entity, which throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

        Return affectedRows
    End Function


    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

        Return affectedRows
    End Function


    ''' <summary>
    ''' Deletes every row matching the criteria inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)

        Return affectedRows
    End Function


    ''' <summary>
    ''' Builds a DELETE whose WHERE is either the key condition or the caller's criteria, so the
    ''' text always carries a WHERE clause. Returns the number of rows removed, which is 0 when
    ''' nothing matched.
    ''' </summary>
    Public Shared Function Delete(ByVal psd_bgappraisalconfig As psd_BGAppraisalConfig, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Obtain a database instance
        Dim sharedDB As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            sharedDB = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sharedDB = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        'Create a wrapper for the sql command and build criteria
        Dim sp_delpsd_bgappraisalconfig As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from psd_BGAppraisalConfig")

        'Append the where clause based on primary key column(s)
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where BGAppraisalConfigId =  {0}", sharedDB.BuildParameterName("BGAppraisalConfigId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sp_delpsd_bgappraisalconfig = sharedDB.GetSqlStringCommand(sqlCommand.ToString)

        ' Bound only for the key form, so psd_bgappraisalconfig must be non-Nothing whenever
        ' criteria is empty.
        If String.IsNullOrEmpty(criteria) Then
            'Add the input parameter Value
            sharedDB.AddInParameter(sp_delpsd_bgappraisalconfig, sharedDB.BuildParameterName("BGAppraisalConfigId"), DbType.Int32, psd_bgappraisalconfig.BGAppraisalConfigId)
        End If

        Dim affectedRows As Integer
        Try
            If transaction Is Nothing Then
                affectedRows = sharedDB.ExecuteNonQuery(sp_delpsd_bgappraisalconfig)
            Else
                affectedRows = sharedDB.ExecuteNonQuery(sp_delpsd_bgappraisalconfig, transaction)
            End If
            Return affectedRows
        Catch ex As Exception
            Throw ex
        Finally
            '--Close connection if opened
            If transaction Is Nothing Then
                ' A transaction's connection stays open for the caller's commit or rollback. Only
                ' an open connection from a command that ran on its own is closed.
                If (Not sp_delpsd_bgappraisalconfig.Connection Is Nothing AndAlso sp_delpsd_bgappraisalconfig.Connection.State = ConnectionState.Open) Then
                    sp_delpsd_bgappraisalconfig.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " Retrieve "

    ''' <summary>
    ''' Selects every column so BuildList can find each name it reads. Criteria, when present, is
    ''' appended after " where " as written. Returns an empty list, not Nothing, when no rows match.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of psd_BGAppraisalConfig)

        Dim sqlCmd As String = "select * from psd_BGAppraisalConfig"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCmd = sqlCmd + " where " + criteria
        End If

        'Obtain a database instance
        Dim sharedDB As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            sharedDB = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sharedDB = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'A DataReader is a forward-only, read-only cursor 
        Dim dr As IDataReader = Nothing

        ' BuildList must run inside this Try because it consumes the reader row by row before
        ' Finally closes it. Returning the reader itself would hand back a closed cursor.
        Try
            'Execute the query
            dr = sharedDB.ExecuteReader(CommandType.Text, sqlCmd)
            Return BuildList(dr)

        Catch ex As Exception
            Throw ex
        Finally
            'Close
            If (Not dr Is Nothing) Then
                If (Not dr.IsClosed) Then
                    dr.Close()
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Returns every row in the table, read over the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of psd_BGAppraisalConfig)
        Dim psd_bgappraisalconfigs As List(Of psd_BGAppraisalConfig) = Retrieve(String.Empty, String.Empty)

        Return psd_bgappraisalconfigs
    End Function


    ''' <summary>
    ''' Filters by the criteria text over the default connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of psd_BGAppraisalConfig)
        Dim psd_bgappraisalconfigs As List(Of psd_BGAppraisalConfig) = Retrieve(criteria, String.Empty)

        Return psd_bgappraisalconfigs
    End Function


    ''' <summary>
    ''' The integer key is formatted into the criteria text, e.g. 42 gives "BGAppraisalConfigId =
    ''' 42". If more than one row matches, only the first one read is returned. Returns Nothing when
    ''' no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal bgappraisalconfigid As Integer, ByVal connectionStringName As String) As psd_BGAppraisalConfig
        Dim psd_bgappraisalconfigs As List(Of psd_BGAppraisalConfig) = Retrieve(String.Format("BGAppraisalConfigId = {0}", bgappraisalconfigid), connectionStringName)
        If psd_bgappraisalconfigs.Count = 0 Then
            Return Nothing
        End If

        Return psd_bgappraisalconfigs(0)

    End Function


    ''' <summary>
    ''' Key lookup on the default connection. Returns Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal bgappraisalconfigid As Integer) As psd_BGAppraisalConfig
        Dim psd_bgappraisalconfig As psd_BGAppraisalConfig = RetrieveByKey(bgappraisalconfigid, String.Empty)

        Return psd_bgappraisalconfig
    End Function

    ''' <summary>
    ''' Reads each row by column name into a new entity and adds it to the list in reader order. A
    ''' DBNull column leaves the property at its default, so for the nullable properties a NULL in
    ''' the table comes back as Nothing. The reader must contain all fourteen columns named below.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of psd_BGAppraisalConfig)

        Dim psd_bgappraisalconfigs As New List(Of psd_BGAppraisalConfig)

        While dataReader.Read

            Dim psd_bgappraisalconfig As New psd_BGAppraisalConfig
            If Not IsDBNull(dataReader("BGAppraisalConfigId")) Then psd_bgappraisalconfig.BGAppraisalConfigId = CType(dataReader("BGAppraisalConfigId"), Integer)
            If Not IsDBNull(dataReader("SheetNo")) Then psd_bgappraisalconfig.SheetNo = CType(dataReader("SheetNo"), Integer)
            If Not IsDBNull(dataReader("HeadId")) Then psd_bgappraisalconfig.HeadId = CType(dataReader("HeadId"), Integer)
            If Not IsDBNull(dataReader("HeadName")) Then psd_bgappraisalconfig.HeadName = CType(dataReader("HeadName"), String)
            If Not IsDBNull(dataReader("FieldName")) Then psd_bgappraisalconfig.FieldName = CType(dataReader("FieldName"), String)
            If Not IsDBNull(dataReader("ControlName")) Then psd_bgappraisalconfig.ControlName = CType(dataReader("ControlName"), String)
            If Not IsDBNull(dataReader("RowNo")) Then psd_bgappraisalconfig.RowNo = CType(dataReader("RowNo"), Integer)
            If Not IsDBNull(dataReader("ColNo")) Then psd_bgappraisalconfig.ColNo = CType(dataReader("ColNo"), Integer)
            If Not IsDBNull(dataReader("ColSeq")) Then psd_bgappraisalconfig.ColSeq = CType(dataReader("ColSeq"), Integer)
            If Not IsDBNull(dataReader("IsBold")) Then psd_bgappraisalconfig.IsBold = CType(dataReader("IsBold"), Integer)
            If Not IsDBNull(dataReader("IsFormulaField")) Then psd_bgappraisalconfig.IsFormulaField = CType(dataReader("IsFormulaField"), Integer)
            If Not IsDBNull(dataReader("Enabled")) Then psd_bgappraisalconfig.Enabled = CType(dataReader("Enabled"), Integer)
            If Not IsDBNull(dataReader("ReadOnly")) Then psd_bgappraisalconfig.ReadOnly = CType(dataReader("ReadOnly"), Integer)
            If Not IsDBNull(dataReader("Caption")) Then psd_bgappraisalconfig.Caption = CType(dataReader("Caption"), String)
            psd_bgappraisalconfigs.Add(psd_bgappraisalconfig)

        End While

        Return psd_bgappraisalconfigs

    End Function

#End Region

#Region " To Collection "

    ''' <summary>
    ''' Copies rows by reflection. For every public property of psd_BGAppraisalConfig the table must
    ''' have a column of the same name, because each property is looked up by name in every row. An
    ''' empty table gives Nothing rather than an empty list, unlike Retrieve, so callers must check
    ''' for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of psd_BGAppraisalConfig)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim psd_bgappraisalconfigs As New List(Of psd_BGAppraisalConfig)
        Dim psd_bgappraisalconfig As New psd_BGAppraisalConfig
        ' Properties are read once from a throwaway instance and reused for every row. Each row
        ' still gets a fresh entity, so list items never share state.
        Dim properties() As PropertyInfo = psd_bgappraisalconfig.GetType().GetProperties()
        Dim dr As DataRow
        For Each dr In dt.Rows
            psd_bgappraisalconfig = New psd_BGAppraisalConfig
            For Each propertyInfo As PropertyInfo In properties
                ' DBNull becomes Nothing. Other values are set as stored, so the column types must
                ' already fit the property types, e.g. an Int32 column for a nullable Integer
                ' property.
                If (dr(propertyInfo.Name) Is DBNull.Value) Then
                    propertyInfo.SetValue(psd_bgappraisalconfig, Nothing, Nothing)
                Else
                    propertyInfo.SetValue(psd_bgappraisalconfig, dr(propertyInfo.Name), Nothing)
                End If
            Next
            psd_bgappraisalconfigs.Add(psd_bgappraisalconfig)
        Next
        psd_bgappraisalconfig = Nothing
        properties = Nothing
        Return psd_bgappraisalconfigs

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property, typed from that property, and one
    ''' row per list item in list order. An empty list gives Nothing. Property metadata comes from
    ''' the first item's runtime type.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal psd_bgappraisalconfigList As List(Of psd_BGAppraisalConfig)) As DataTable

        If psd_bgappraisalconfigList.Count = 0 Then
            Return Nothing
        End If

        Dim properties() As PropertyInfo = psd_bgappraisalconfigList(0).GetType().GetProperties()
        Dim dt As New DataTable

        Dim i As Integer = 0
        While (i < properties.Length)
            Dim [property] As PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable types, so generic property types are unwrapped.
            ' For Nullable(Of Integer), ToString gives "System.Nullable`1[System.Int32]". The text
            ' from the first "[" with its brackets stripped is "System.Int32", which Type.GetType
            ' resolves case-insensitively without throwing, so the column gets the underlying
            ' type.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While

        i = 0
        Dim dr As DataRow
        ' Every item is read through the same property array, so the items are treated as having
        ' the first item's properties.
        While (i < psd_bgappraisalconfigList.Count)
            Dim bgs As psd_BGAppraisalConfig = psd_bgappraisalconfigList.Item(i)
            dr = dt.NewRow
            Dim j As Integer = 0
            While (j < properties.Length)
                Dim [property] As PropertyInfo = properties(j)
                ' Nothing becomes DBNull.Value, which is how the unwrapped column type stores a
                ' missing value.
                If [property].GetValue(bgs, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(bgs, Nothing)
                End If
                j += 1
            End While
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        properties = Nothing
        Return dt

    End Function

#End Region

End Class
End Namespace
