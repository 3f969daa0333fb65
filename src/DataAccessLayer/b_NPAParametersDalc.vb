#Region "Namespace"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Text
Imports Pelravia.Bank.Model
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps b_NPAParameters entities to and from the b_NPAParameters table through Enterprise
    ''' Library Database objects, and converts entity lists to and from DataTables by reflection.
    ''' The shorter Insert, Update, Delete and Retrieve overloads fill in missing arguments and
    ''' forward to the fullest overload of the same name. That overload picks the database by name,
    ''' builds SQL text, runs it, and closes the command's connection unless a transaction was
    ''' passed. Retrieve streams rows through BuildList, and RetrieveByKey wraps Retrieve. Criteria
    ''' strings are appended verbatim after "where", so callers supply a complete SQL predicate, and
    ''' no state is kept between calls.
    ''' </summary>
    Public Class b_NPAParametersDalc

#Region "Insert Overloads Method"

        ''' <summary>
        ''' Uses the default connection and no transaction; a literal 0 is passed for the ByRef id,
        ''' so the generated key is not returned to the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_npaparameters As b_NPAParameters)
            Call Insert(b_npaparameters, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Targets the named connection; as in the overload above, the new key is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_npaparameters As b_NPAParameters, ByVal connectionStringName As String)
            Call Insert(b_npaparameters, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Passing the caller's variable ByRef lets the full overload write the new NPAParameterId
        ''' back into it.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_npaparameters As b_NPAParameters, ByRef NPAParameterId As Int32)
            Call Insert(b_npaparameters, Nothing, String.Empty, NPAParameterId)
        End Sub

        ''' <summary>
        ''' Same as above, but against the named connection instead of the default one.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_npaparameters As b_NPAParameters, ByVal connectionStringName As String, ByRef NPAParameterId As Int32)
            Call Insert(b_npaparameters, Nothing, connectionStringName, NPAParameterId)
        End Sub


        ''' <summary>
        ''' Runs inside the caller's transaction, so the caller keeps ownership of that connection
        ''' and must commit or roll back; the new key still comes back through NPAParameterId.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_npaparameters As b_NPAParameters, ByVal transaction As DbTransaction, ByRef NPAParameterId As Int32)
            Call Insert(b_npaparameters, transaction, String.Empty, NPAParameterId)
        End Sub

        ''' <summary>
        ''' Transaction and named connection, with the generated key discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_npaparameters As b_NPAParameters, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Call Insert(b_npaparameters, transaction, connectionStringName, 0)
        End Sub

        Public Shared Sub Insert(ByVal b_npaparameters As b_NPAParameters, ByVal transaction As DbTransaction)
            Call Insert(b_npaparameters, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts all eight non-key columns in one batch and returns the new identity through
        ''' NPAParameterId. The key column is never written, so the table must generate it, and
        ''' properties that are Nothing are stored as NULL.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_npaparameters As b_NPAParameters, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef NPAParameterId As Int32)
            Dim genericConsDB As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so every
            ' overload that passes String.Empty uses the application's default database.
            If String.IsNullOrEmpty(connectionStringName) Then
                genericConsDB = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericConsDB = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim genericDbComm As DbCommand
            Dim objectValue As Object

            Dim selectCommand As StringBuilder = New StringBuilder
            selectCommand.Append("insert into b_NPAParameters(")
            ' The column list here and the placeholders appended below must stay in the same
            ' order, because the values are matched to columns by position in the SQL.
            selectCommand.Append("[ParameterName], [ParameterCaption], [IsActive], [IsCCEMINONEMIFlag], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            selectCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, for example @ParameterName
            ' on SQL Server. The same call is repeated when values are added, so the placeholder
            ' names match exactly.
            selectCommand.AppendFormat("{0}", genericConsDB.BuildParameterName("ParameterName"))
            selectCommand.AppendFormat(", {0}", genericConsDB.BuildParameterName("ParameterCaption"))
            selectCommand.AppendFormat(", {0}", genericConsDB.BuildParameterName("IsActive"))
            selectCommand.AppendFormat(", {0}", genericConsDB.BuildParameterName("IsCCEMINONEMIFlag"))
            selectCommand.AppendFormat(", {0}", genericConsDB.BuildParameterName("CreatedBy"))
            selectCommand.AppendFormat(", {0}", genericConsDB.BuildParameterName("CreatedOn"))
            selectCommand.AppendFormat(", {0}", genericConsDB.BuildParameterName("LastModifiedBy"))
            selectCommand.AppendFormat(", {0}", genericConsDB.BuildParameterName("LastModifiedOn"))

            selectCommand.Append(")")
            ' This is batched after the insert in the same command, so scope_identity sees the
            ' identity generated by this statement. ExecuteScalar returns that single value, for
            ' example 17 if the new row's key is 17.
            selectCommand.Append(" select scope_identity()")


            genericDbComm = genericConsDB.GetSqlStringCommand(selectCommand.ToString())
            ' Nothing is replaced by DBNull.Value so the column is written as NULL, rather than
            ' the parameter being left without a value.
            If b_npaparameters.ParameterName IsNot Nothing Then
                objectValue = b_npaparameters.ParameterName
            Else
                objectValue = DBNull.Value
            End If
            genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("ParameterName"), DbType.String, objectValue)
            If b_npaparameters.ParameterCaption IsNot Nothing Then
                objectValue = b_npaparameters.ParameterCaption
            Else
                objectValue = DBNull.Value
            End If
            genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("ParameterCaption"), DbType.String, objectValue)
            If b_npaparameters.IsActive IsNot Nothing Then
                objectValue = b_npaparameters.IsActive
            Else
                objectValue = DBNull.Value
            End If
            genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("IsActive"), DbType.Boolean, objectValue)
            If b_npaparameters.IsCCEMINONEMIFlag IsNot Nothing Then
                objectValue = b_npaparameters.IsCCEMINONEMIFlag
            Else
                objectValue = DBNull.Value
            End If
            ' Bound as Int32, not Boolean, which matches how BuildList reads this column back with
            ' Convert.ToInt32.
            genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("IsCCEMINONEMIFlag"), DbType.Int32, objectValue)
            If b_npaparameters.CreatedBy IsNot Nothing Then
                objectValue = b_npaparameters.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
            ' DateTime.MinValue is treated like Nothing and written as NULL, because it lies
            ' outside the range of the SQL Server datetime type.
            If b_npaparameters.CreatedOn IsNot Nothing AndAlso b_npaparameters.CreatedOn.Value <> DateTime.MinValue Then
                objectValue = b_npaparameters.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
            If b_npaparameters.LastModifiedBy IsNot Nothing Then
                objectValue = b_npaparameters.LastModifiedBy
            Else
                objectValue = DBNull.Value
            End If
            genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
            If b_npaparameters.LastModifiedOn IsNot Nothing AndAlso b_npaparameters.LastModifiedOn.Value <> DateTime.MinValue Then
                objectValue = b_npaparameters.LastModifiedOn
            Else
                objectValue = DBNull.Value
            End If
            genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

            Try
                If transaction Is Nothing Then
                    ' The scalar comes back as Object (a decimal from scope_identity) and is
                    ' narrowed to Int32 on assignment. Without a transaction, the Database object
                    ' supplies the connection itself.
                    NPAParameterId = genericConsDB.ExecuteScalar(genericDbComm)
                Else
                    NPAParameterId = genericConsDB.ExecuteScalar(genericDbComm, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Only a command run without a transaction is closed here; closing a transaction's
                ' connection would break the caller's remaining work in that transaction.
                If transaction Is Nothing Then
                    If genericDbComm.Connection IsNot Nothing AndAlso genericDbComm.Connection.State = ConnectionState.Open Then
                        genericDbComm.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Overloads Method"

        ''' <summary>
        ''' With empty criteria, the full overload matches on the entity's NPAParameterId; with no
        ''' transaction, it runs on its own connection.
        ''' </summary>
        Public Shared Function Update(ByVal b_npaparameters As b_NPAParameters) As Int32
            Return Update(b_npaparameters, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_npaparameters As b_NPAParameters, ByVal transaction As DbTransaction) As Int32
            ' Key-based update enlisted in the caller's transaction on the default database.
            Return Update(b_npaparameters, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_npaparameters As b_NPAParameters, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Update(b_npaparameters, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the key is ignored and every row matching the predicate gets the same
        ''' non-Nothing values, so a broad predicate updates many rows.
        ''' </summary>
        Public Shared Function Update(ByVal b_npaparameters As b_NPAParameters, ByVal criteria As String) As Int32
            Return Update(b_npaparameters, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_npaparameters As b_NPAParameters, ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Update(b_npaparameters, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based update inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal b_npaparameters As b_NPAParameters, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Update(b_npaparameters, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Writes only the properties that are not Nothing and returns the number of rows affected.
        ''' It returns 0 without contacting the database when every property is Nothing. To store
        ''' NULL rather than skip a column, callers set Int32.MinValue or DateTime.MinValue on the
        ''' integer and date properties, which are then bound as DBNull.
        ''' </summary>
        Public Shared Function Update(ByVal b_npaparameters As b_NPAParameters, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim genericConsDB As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                genericConsDB = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericConsDB = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim genericDbComm As DbCommand
            Dim selectCommand As StringBuilder = New StringBuilder
            ' The builder holds only assignments at this stage, so an empty builder means no
            ' column has been added yet and no leading comma is needed. With ParameterName and
            ' IsActive set, the text becomes ParameterName = @ParameterName, IsActive = @IsActive.
            If b_npaparameters.ParameterName IsNot Nothing Then
                If Not String.IsNullOrEmpty(selectCommand.ToString()) Then
                    selectCommand.Append(", ")
                End If
                selectCommand.AppendFormat("ParameterName = {0}", genericConsDB.BuildParameterName("ParameterName"))
            End If
            If b_npaparameters.ParameterCaption IsNot Nothing Then
                If Not String.IsNullOrEmpty(selectCommand.ToString()) Then
                    selectCommand.Append(", ")
                End If
                selectCommand.AppendFormat("ParameterCaption = {0}", genericConsDB.BuildParameterName("ParameterCaption"))
            End If
            If b_npaparameters.IsActive IsNot Nothing Then
                If Not String.IsNullOrEmpty(selectCommand.ToString()) Then
                    selectCommand.Append(", ")
                End If
                selectCommand.AppendFormat("IsActive = {0}", genericConsDB.BuildParameterName("IsActive"))
            End If
            If b_npaparameters.IsCCEMINONEMIFlag IsNot Nothing Then
                If Not String.IsNullOrEmpty(selectCommand.ToString()) Then
                    selectCommand.Append(", ")
                End If
                selectCommand.AppendFormat("IsCCEMINONEMIFlag = {0}", genericConsDB.BuildParameterName("IsCCEMINONEMIFlag"))
            End If
            If b_npaparameters.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(selectCommand.ToString()) Then
                    selectCommand.Append(", ")
                End If
                selectCommand.AppendFormat("CreatedBy = {0}", genericConsDB.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, a DateTime.MinValue date still produces an assignment here; the value
            ' is swapped for DBNull further down, which sets the column to NULL.
            If b_npaparameters.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(selectCommand.ToString()) Then
                    selectCommand.Append(", ")
                End If
                selectCommand.AppendFormat("CreatedOn = {0}", genericConsDB.BuildParameterName("CreatedOn"))
            End If
            If b_npaparameters.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(selectCommand.ToString()) Then
                    selectCommand.Append(", ")
                End If
                selectCommand.AppendFormat("LastModifiedBy = {0}", genericConsDB.BuildParameterName("LastModifiedBy"))
            End If
            If b_npaparameters.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(selectCommand.ToString()) Then
                    selectCommand.Append(", ")
                End If
                selectCommand.AppendFormat("LastModifiedOn = {0}", genericConsDB.BuildParameterName("LastModifiedOn"))
            End If

            ' This check must run before the update prefix is inserted, because after that the
            ' builder is never empty.
            If selectCommand.Length = 0 Then
                Return 0
            End If

            ' By default the target is the single row whose key equals the entity's
            ' NPAParameterId. Otherwise the criteria text becomes the whole where clause and the
            ' key is not bound.
            If String.IsNullOrEmpty(criteria) Then
                selectCommand.AppendFormat("  where  NPAParameterId = {0}", genericConsDB.BuildParameterName("NPAParameterId"))
            Else
                selectCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is added last so the comma logic above only ever sees the assignment
            ' list.
            selectCommand.Insert(0, "update b_NPAParameters set ")

            genericDbComm = genericConsDB.GetSqlStringCommand(selectCommand.ToString())
            ' Parameters are added under exactly the same conditions as the assignments above, so
            ' every placeholder in the text has a bound value and none is extra.
            If b_npaparameters.ParameterName IsNot Nothing Then
                genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("ParameterName"), DbType.String, b_npaparameters.ParameterName)
            End If
            If b_npaparameters.ParameterCaption IsNot Nothing Then
                genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("ParameterCaption"), DbType.String, b_npaparameters.ParameterCaption)
            End If
            If b_npaparameters.IsActive IsNot Nothing Then
                genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("IsActive"), DbType.Boolean, b_npaparameters.IsActive)
            End If
            If b_npaparameters.IsCCEMINONEMIFlag IsNot Nothing Then
                ' Int32.MinValue marks a column to clear: the assignment stays in the SET list but
                ' is bound to DBNull, so the column becomes NULL.
                If b_npaparameters.IsCCEMINONEMIFlag.Value = Int32.MinValue Then
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("IsCCEMINONEMIFlag"), DbType.Int32, DBNull.Value)
                Else
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("IsCCEMINONEMIFlag"), DbType.Int32, b_npaparameters.IsCCEMINONEMIFlag)
                End If
            End If
            If b_npaparameters.CreatedBy IsNot Nothing Then
                If b_npaparameters.CreatedBy.Value = Int32.MinValue Then
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("CreatedBy"), DbType.Int32, b_npaparameters.CreatedBy)
                End If
            End If
            If b_npaparameters.CreatedOn IsNot Nothing Then
                If b_npaparameters.CreatedOn.Value = DateTime.MinValue Then
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("CreatedOn"), DbType.DateTime, b_npaparameters.CreatedOn)
                End If
            End If
            If b_npaparameters.LastModifiedBy IsNot Nothing Then
                If b_npaparameters.LastModifiedBy.Value = Int32.MinValue Then
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("LastModifiedBy"), DbType.Int32, b_npaparameters.LastModifiedBy)
                End If
            End If
            If b_npaparameters.LastModifiedOn IsNot Nothing Then
                If b_npaparameters.LastModifiedOn.Value = DateTime.MinValue Then
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_npaparameters.LastModifiedOn)
                End If
            End If

            ' Bound only when the default key predicate was written; a criteria update has no
            ' NPAParameterId placeholder.
            If String.IsNullOrEmpty(criteria) Then
                genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("NPAParameterId"), DbType.Int32, b_npaparameters.NPAParameterId)
            End If

            Dim result As Int32

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the rows affected, which is 0 when no row matched
                    ' the key or criteria.
                    result = genericConsDB.ExecuteNonQuery(genericDbComm)
                Else
                    result = genericConsDB.ExecuteNonQuery(genericDbComm, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If genericDbComm.Connection IsNot Nothing AndAlso genericDbComm.Connection.State = ConnectionState.Open Then
                        genericDbComm.Connection.Close()
                    End If
                End If
            End Try
            Return result
        End Function

#End Region

#Region "Delete Overloads Method"

        ''' <summary>
        ''' Deletes the row whose key equals the entity's NPAParameterId, on the default database.
        ''' </summary>
        Public Shared Function Delete(ByVal b_npaparameters As b_NPAParameters) As Int32
            Return Delete(b_npaparameters, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_npaparameters As b_NPAParameters, ByVal transaction As DbTransaction) As Int32
            Return Delete(b_npaparameters, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_npaparameters As b_NPAParameters, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Delete(b_npaparameters, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' No entity is passed, so the criteria must be non-empty, since the key fallback in the
        ''' full overload reads NPAParameterId from the entity.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Int32
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Removes the rows matching criteria, or the row with the entity's key when criteria is
        ''' empty, and returns the number deleted. The entity is read only in that key case.
        ''' </summary>
        Public Shared Function Delete(ByVal b_npaparameters As b_NPAParameters, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim genericConsDB As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                genericConsDB = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericConsDB = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim selectCommand As StringBuilder = New StringBuilder
            Dim genericDbComm As DbCommand
            selectCommand.AppendFormat("delete from b_NPAParameters")
            If String.IsNullOrEmpty(criteria) Then
                selectCommand.AppendFormat(" where NPAParameterId =  {0}", genericConsDB.BuildParameterName("NPAParameterId"))
            Else
                selectCommand.AppendFormat(" where {0}", criteria)
            End If
            genericDbComm = genericConsDB.GetSqlStringCommand(selectCommand.ToString())
            ' The key is bound only for the default predicate, which mirrors the choice made when
            ' the text was built.
            If String.IsNullOrEmpty(criteria) Then
                genericConsDB.AddInParameter(genericDbComm, genericConsDB.BuildParameterName("NPAParameterId"), DbType.Int32, b_npaparameters.NPAParameterId)
            End If

            Dim result As Int32
            Try
                If transaction Is Nothing Then
                    result = genericConsDB.ExecuteNonQuery(genericDbComm)
                Else
                    result = genericConsDB.ExecuteNonQuery(genericDbComm, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If genericDbComm.Connection IsNot Nothing AndAlso genericDbComm.Connection.State = ConnectionState.Open Then
                        genericDbComm.Connection.Close()
                    End If
                End If
            End Try
            Return result
        End Function

#End Region

#Region "Retrieve Overloads Method"

        ''' <summary>
        ''' Returns every row of the table when criteria is empty, otherwise the rows matching the
        ''' verbatim predicate, each mapped to a new entity. An empty result is an empty list, not
        ''' Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_NPAParameters)
            Dim genericConsDB As Database
            Dim sqlCommand As String = "select * from b_NPAParameters"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If
            If String.IsNullOrEmpty(connectionStringName) Then
                genericConsDB = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericConsDB = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbDataReader As DbDataReader = Nothing
            Try
                dbDataReader = genericConsDB.ExecuteReader(CommandType.Text, sqlCommand)
                ' BuildList reads every row before the Return completes, so the list is fully
                ' built by the time Finally closes the reader.
                Return BuildList(dbDataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is still Nothing if ExecuteReader threw, hence the check before
                ' closing.
                If dbDataReader IsNot Nothing Then
                    If Not dbDataReader.IsClosed Then
                        dbDataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Whole table from the default database.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_NPAParameters)
            Return Retrieve(String.Empty, String.Empty)
        End Function


        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_NPAParameters)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the integer key straight into the predicate; for example, 42 gives select * from
        ''' b_NPAParameters where NPAParameterId = 42. It returns Nothing when no row matches,
        ''' otherwise the first matching row.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal npaparameterid As Int32, ByVal connectionStringName As String) As b_NPAParameters
            Dim npaparametersList As List(Of b_NPAParameters) = Retrieve(String.Format("NPAParameterId = {0}", npaparameterid), connectionStringName)
            If npaparametersList.Count = 0 Then
                Return Nothing
            End If
            Return npaparametersList.Item(0)
        End Function

        ''' <summary>
        ''' Key lookup on the default database.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal npaparameterid As Int32) As b_NPAParameters
            Return RetrieveByKey(npaparameterid, String.Empty)
        End Function

#End Region

#Region "BuildList Method"

        ''' <summary>
        ''' Reads each remaining row into a new entity by column name. A NULL column leaves that
        ''' property at whatever value a new b_NPAParameters has, and the reader must expose all
        ''' nine named columns or the indexer throws.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_NPAParameters)
            Dim b_npaparametersList As List(Of b_NPAParameters) = New List(Of b_NPAParameters)
            Dim b_npaparameters As b_NPAParameters
            While dataReader.Read()
                b_npaparameters = New b_NPAParameters
                If Not IsDBNull(dataReader("NPAParameterId")) Then
                    b_npaparameters.NPAParameterId = Convert.ToInt32(dataReader("NPAParameterId"))
                End If
                If Not IsDBNull(dataReader("ParameterName")) Then
                    b_npaparameters.ParameterName = CStr(dataReader("ParameterName"))
                End If
                If Not IsDBNull(dataReader("ParameterCaption")) Then
                    b_npaparameters.ParameterCaption = CStr(dataReader("ParameterCaption"))
                End If
                If Not IsDBNull(dataReader("IsActive")) Then
                    b_npaparameters.IsActive = Convert.ToBoolean(dataReader("IsActive"))
                End If
                If Not IsDBNull(dataReader("IsCCEMINONEMIFlag")) Then
                    ' Convert.ToInt32 accepts any numeric or boolean stored value, giving 1 for
                    ' true, so the flag comes back as an integer whatever its column type.
                    b_npaparameters.IsCCEMINONEMIFlag = Convert.ToInt32(dataReader("IsCCEMINONEMIFlag"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_npaparameters.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' CDate converts the stored value to a Date before it is assigned to the date
                    ' property.
                    b_npaparameters.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    b_npaparameters.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    b_npaparameters.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                b_npaparametersList.Add(b_npaparameters)
            End While

            Return b_npaparametersList

        End Function
#End Region

#Region "To List Of Entity Objects"
        ''' <summary>
        ''' Maps each DataRow to a new entity by matching every public property of b_NPAParameters
        ''' to a column of the same name.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_NPAParameters)

            ' A table with no rows yields Nothing rather than an empty list, so callers must check
            ' for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If


            Dim b_npaparametersList As List(Of b_NPAParameters) = New List(Of b_NPAParameters)

            Dim b_npaparameters As b_NPAParameters = New b_NPAParameters

            Dim d As DataRow
            Dim j As Integer
            ' The instance built above exists only to obtain the property list once; each row gets
            ' its own fresh entity below.
            Dim propertyInfoList() As PropertyInfo = b_npaparameters.GetType.GetProperties
            For j = 0 To dt.Rows.Count - 1
                d = dt.Rows(j)

                b_npaparameters = New b_NPAParameters
                For Each propertyInfo As PropertyInfo In propertyInfoList
                    ' Every property name must be a column in the table, or the row indexer
                    ' throws. DBNull becomes Nothing, and other values are assigned as stored, so
                    ' a column's type must be assignable to its property, for example an Int32
                    ' column to an Int32? property.
                    If d(propertyInfo.Name) Is DBNull.Value Then
                        propertyInfo.SetValue(b_npaparameters, Nothing, Nothing)
                    Else
                        propertyInfo.SetValue(b_npaparameters, d(propertyInfo.Name), Nothing)
                    End If
                Next
                b_npaparametersList.Add(b_npaparameters)
            Next

            b_npaparameters = Nothing
            propertyInfoList = Nothing
            Return b_npaparametersList
        End Function

#End Region

#Region "To DataTable"

        ''' <summary>
        ''' Builds one DataTable column per public property and one row per entity, so the result
        ''' round-trips through ToListOfObjects.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_npaparametersList As List(Of b_NPAParameters)) As DataTable
            ' An empty list yields Nothing, mirroring ToListOfObjects.
            If b_npaparametersList.Count = 0 Then
                Return Nothing
            End If
            ' Columns come from the first element's runtime type, and every later element is read
            ' with the same property list.
            Dim propertyInfoList() As PropertyInfo = b_npaparametersList.Item(0).GetType.GetProperties
            Dim dt As DataTable = New DataTable
            Dim j As Integer
            For j = 0 To propertyInfoList.Length - 1
                Dim propertyInfo As PropertyInfo = CType(propertyInfoList(j), PropertyInfo)
                ' DataColumn does not accept Nullable types, so the inner type is recovered from
                ' the type's name. For example, System.Nullable`1[System.Int32] is cut from the
                ' first bracket to [System.Int32], then stripped to System.Int32 and resolved
                ' case-insensitively, and this returns Nothing instead of throwing if the type
                ' cannot be found.
                If propertyInfo.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If
            Next
            Dim b_npaparameters As b_NPAParameters
            Dim d As DataRow
            For j = 0 To b_npaparametersList.Count - 1
                b_npaparameters = CType(b_npaparametersList.Item(j), b_NPAParameters)
                d = dt.NewRow()
                Dim i As Integer
                For i = 0 To propertyInfoList.Length - 1
                    Dim propertyInfo As PropertyInfo = CType(propertyInfoList(i), PropertyInfo)
                    ' A Nullable with no value boxes to Nothing, so empty properties become DBNull
                    ' in the row.
                    If propertyInfo.GetValue(b_npaparameters, Nothing) Is Nothing Then
                        d(propertyInfo.Name) = DBNull.Value
                    Else
                        d(propertyInfo.Name) = propertyInfo.GetValue(b_npaparameters, Nothing)
                    End If
                Next
                dt.Rows.Add(d)
            Next

            b_npaparameters = Nothing
            d = Nothing
            propertyInfoList = Nothing
            Return dt
        End Function


#End Region

    End Class
End Namespace
