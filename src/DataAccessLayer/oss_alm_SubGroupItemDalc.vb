Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' This object represents the properties and methods of a oss_alm_SubGroupItem.
    ''' </summary>
	Public Class oss_alm_SubGroupItemDalc

#Region "Insert Overloads"
        ''' <summary>
        ''' Insert method.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem)
            ' This overload has no key argument, so Nothing is passed to the ByRef SubGroupItemId.
            ' VB then writes the generated key to a temporary, and the caller cannot see it. Use
            ' an overload with SubGroupItemId to receive the new key.
            Insert(oss_alm_subgroupitem, Nothing, String.Empty, Nothing)
        End Sub
        ''' <summary>
        ''' Insert method.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal connectionStringName As String)
            Insert(oss_alm_subgroupitem, Nothing, connectionStringName, Nothing)
        End Sub
        ''' <summary>
        ''' Insert method.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByRef SubGroupItemId As Integer)
            ' Forwards with no transaction and the default connection; after the call
            ' SubGroupItemId holds the identity value the database generated.
            Insert(oss_alm_subgroupitem, Nothing, String.Empty, SubGroupItemId)
        End Sub
        ''' <summary>
        ''' Insert method.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal connectionStringName As String, ByRef SubGroupItemId As Integer)
            Insert(oss_alm_subgroupitem, Nothing, connectionStringName, SubGroupItemId)
        End Sub
        ''' <summary>
        ''' Insert method.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal transaction As DbTransaction, ByRef SubGroupItemId As Integer)
            ' Runs the insert inside the caller's transaction and returns the new key through
            ' SubGroupItemId. The caller must commit or roll back.
            Insert(oss_alm_subgroupitem, transaction, String.Empty, SubGroupItemId)
        End Sub
        ''' <summary>
        ''' Insert method.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(oss_alm_subgroupitem, transaction, connectionStringName, Nothing)
        End Sub
        ''' <summary>
        ''' Insert method.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal transaction As DbTransaction)
            Insert(oss_alm_subgroupitem, transaction, String.Empty, Nothing)
        End Sub

#End Region

#Region "Insert"

        ''' <summary>
        ''' Insert method.
        ''' </summary>
        Public Shared Sub Insert(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SubGroupItemId As Integer)
		
			' When connectionStringName is null or empty, the default name from
			' ConfigManager.ConnectionStringName is used; otherwise the given configuration entry
			' is opened. Every full Insert, Update, Delete and Retrieve method resolves its
			' database the same way.
			Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim parameterValue As Object

                ' The statement is built as text but holds only parameter placeholders, so every
                ' row value travels as a typed parameter.
                Dim sqlCommand As New StringBuilder
            sqlCommand.Append("insert into oss_alm_SubGroupItem(")

            sqlCommand.Append("[SubGroupId], [ParentSubGroupItemId], [Code], [SubGroupItemName], [IsIndividual], [SequenceNo], [SubTotalFrom], [SubTotalTo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")

            ' BuildParameterName gives the provider's placeholder form (on SQL Server, for
            ' example, @SubGroupId), and the same call is repeated when each parameter is added so
            ' that the names match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("SubGroupId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ParentSubGroupItemId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Code"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SubGroupItemName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsIndividual"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SequenceNo"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SubTotalFrom"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SubTotalTo"))
                sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
                sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
                sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
                sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' Appending "select scope_identity()" turns the batch into one that returns the
            ' identity value generated by this insert in the same scope, which is what
            ' ExecuteScalar reads below.
            sqlCommand.Append(" select scope_identity()")

            ' The column list, the values list and the AddInParameter calls below must stay in the
            ' same order and use the same names. A column added to one must be added to all three.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' On insert, only Nothing maps to NULL for the integer, decimal and boolean fields;
            ' Int32.MinValue or Decimal.MinValue is stored as given. That differs from Update,
            ' where those values mean NULL.
            If oss_alm_subgroupitem.SubGroupId Is Nothing Then
                parameterValue = DBNull.Value
            Else
                parameterValue = oss_alm_subgroupitem.SubGroupId
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupId"), DbType.Int32, parameterValue)

            If oss_alm_subgroupitem.ParentSubGroupItemId Is Nothing Then
                parameterValue = DBNull.Value
            Else
                parameterValue = oss_alm_subgroupitem.ParentSubGroupItemId
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ParentSubGroupItemId"), DbType.Int32, parameterValue)

            ' Code is a reference-typed string, so Nothing is tested directly. An empty string is
            ' not Nothing and is inserted as an empty value, not NULL.
            If Not (oss_alm_subgroupitem.Code Is Nothing) Then
                parameterValue = oss_alm_subgroupitem.Code
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, parameterValue)

            If Not (oss_alm_subgroupitem.SubGroupItemName Is Nothing) Then
                parameterValue = oss_alm_subgroupitem.SubGroupItemName
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemName"), DbType.String, parameterValue)

            If oss_alm_subgroupitem.IsIndividual Is Nothing Then
                parameterValue = DBNull.Value
            Else
                parameterValue = oss_alm_subgroupitem.IsIndividual
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("IsIndividual"), DbType.Boolean, parameterValue)

            If oss_alm_subgroupitem.SequenceNo Is Nothing Then
                parameterValue = DBNull.Value
            Else
                parameterValue = oss_alm_subgroupitem.SequenceNo
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, parameterValue)

            If oss_alm_subgroupitem.SubTotalFrom Is Nothing Then
                parameterValue = DBNull.Value
            Else
                parameterValue = oss_alm_subgroupitem.SubTotalFrom
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("SubTotalFrom"), DbType.Decimal, parameterValue)

            If oss_alm_subgroupitem.SubTotalTo Is Nothing Then
                parameterValue = DBNull.Value
            Else
                parameterValue = oss_alm_subgroupitem.SubTotalTo
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("SubTotalTo"), DbType.Decimal, parameterValue)

            If Not (oss_alm_subgroupitem.CreatedBy Is Nothing) Then
                parameterValue = oss_alm_subgroupitem.CreatedBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

            ' CreatedOn is stored as NULL when it is Nothing or equals DateTime.MinValue, so an
            ' unset date does not reach the database as year 1.
            If Not (oss_alm_subgroupitem.CreatedOn Is Nothing) AndAlso oss_alm_subgroupitem.CreatedOn.Value <> DateTime.MinValue Then
                parameterValue = oss_alm_subgroupitem.CreatedOn
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

            If Not (oss_alm_subgroupitem.LastModifiedBy Is Nothing) Then
                parameterValue = oss_alm_subgroupitem.LastModifiedBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

            ' Same rule as CreatedOn: Nothing or DateTime.MinValue both become NULL.
            If Not (oss_alm_subgroupitem.LastModifiedOn Is Nothing) AndAlso oss_alm_subgroupitem.LastModifiedOn.Value <> DateTime.MinValue Then
                parameterValue = oss_alm_subgroupitem.LastModifiedOn
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

            ' Inside a caller's transaction the command runs on that transaction's connection;
            ' otherwise the library opens its own connection. ExecuteScalar returns the
            ' scope_identity() result, and CInt converts it to the integer written back through
            ' the ByRef SubGroupItemId.
            Try
                If (Not transaction Is Nothing) Then
                    SubGroupItemId = CInt(db.ExecuteScalar(dbCommand, transaction))
                Else
                    SubGroupItemId = CInt(db.ExecuteScalar(dbCommand))
                End If

                Exit Sub
            Catch e As Exception
                Throw e
            Finally
                ' close the connection
                If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region "Update Overloads"
        ''' <summary>
        ''' Update method.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem) As Integer
            ' A Nothing criteria makes the full Update match the row by
            ' oss_alm_subgroupitem.SubGroupItemId, so the object must carry its key.
            Return Update(oss_alm_subgroupitem, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal transaction As DbTransaction) As Integer
            Return Update(oss_alm_subgroupitem, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(oss_alm_subgroupitem, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria string replaces the key match and is placed verbatim after "where". It can
        ''' therefore update many rows with the same set of values, and SubGroupItemId is not bound.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal criteria As String) As Integer
            Return Update(oss_alm_subgroupitem, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(oss_alm_subgroupitem, criteria, Nothing, connectionStringName)
        End Function
        ''' <summary>
        ''' Update method.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(oss_alm_subgroupitem, criteria, transaction, String.Empty)
        End Function

#End Region

#Region "Update"

        ''' <summary>
        ''' Update method.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		
            ' The SET list contains only the properties that are not Nothing. A property left as
            ' Nothing keeps its current database value instead of being overwritten with NULL.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder

            ' The builder holds only assignments at this stage. Testing it for emptiness tells
            ' whether a comma separator is needed. For example, if only Code and SequenceNo are
            ' set, the result is "Code = @Code, SequenceNo = @SequenceNo".
            If Not (oss_alm_subgroupitem.SubGroupId Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SubGroupId = {0}",db.BuildParameterName("SubGroupId"))        
            End If

            If Not (oss_alm_subgroupitem.ParentSubGroupItemId Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ParentSubGroupItemId = {0}",db.BuildParameterName("ParentSubGroupItemId"))        
            End If

            ' Code, SubGroupItemName and IsIndividual have no sentinel value in the parameter step
            ' below. Through this method they can only be skipped when Nothing or set to a value,
            ' never set back to NULL.
            If Not (oss_alm_subgroupitem.Code Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Code = {0}",db.BuildParameterName("Code"))        
            End If

            If Not (oss_alm_subgroupitem.SubGroupItemName Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SubGroupItemName = {0}",db.BuildParameterName("SubGroupItemName"))        
            End If

            If Not (oss_alm_subgroupitem.IsIndividual Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsIndividual = {0}",db.BuildParameterName("IsIndividual"))        
            End If

            If Not (oss_alm_subgroupitem.SequenceNo Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SequenceNo = {0}",db.BuildParameterName("SequenceNo"))        
            End If

            If Not (oss_alm_subgroupitem.SubTotalFrom Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SubTotalFrom = {0}",db.BuildParameterName("SubTotalFrom"))        
            End If

            If Not (oss_alm_subgroupitem.SubTotalTo Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("SubTotalTo = {0}",db.BuildParameterName("SubTotalTo"))        
            End If

            If Not (oss_alm_subgroupitem.CreatedBy Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}",db.BuildParameterName("CreatedBy"))        
            End If

            ' CreatedOn and LastModifiedOn join the SET list whenever they are not Nothing. A
            ' DateTime.MinValue value is still included here and is turned into NULL when the
            ' parameter is added.
            If Not (oss_alm_subgroupitem.CreatedOn Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}",db.BuildParameterName("CreatedOn"))        
            End If

            If Not (oss_alm_subgroupitem.LastModifiedBy Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}",db.BuildParameterName("LastModifiedBy"))        
            End If

            If Not (oss_alm_subgroupitem.LastModifiedOn Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}",db.BuildParameterName("LastModifiedOn"))        
            End If

            ' If every property was Nothing, there is nothing to assign. The method returns 0 rows
            ' affected without creating a command or touching the database.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is selected by its key parameter. With criteria, the text
            ' is appended as given, for example " where SubGroupId = 7", and may match any number
            ' of rows.
            If String.IsNullOrEmpty(criteria) Then
				
                sqlCommand.AppendFormat("  where  SubGroupItemId = {0}", db.BuildParameterName("SubGroupItemId"))

			Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set " prefix is inserted at position 0 only after the assignments
            ' are built, because the comma logic and the zero-length check above depend on the
            ' builder starting empty.
            sqlCommand.Insert(0, "update oss_alm_SubGroupItem set ")
			
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are added under exactly the same conditions that put their assignments in
            ' the SET list, so each placeholder in the text has exactly one matching parameter.
            If Not (oss_alm_subgroupitem.SubGroupId Is Nothing) Then
                ' In Update, Int32.MinValue is the signal to write NULL. A SubGroupId of
                ' Int32.MinValue sets the column to NULL, while a SubGroupId of Nothing leaves the
                ' column unchanged.
                If oss_alm_subgroupitem.SubGroupId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupId"), DbType.Int32, oss_alm_subgroupitem.SubGroupId)
                End If     
            End If

            If Not (oss_alm_subgroupitem.ParentSubGroupItemId Is Nothing) Then
                If oss_alm_subgroupitem.ParentSubGroupItemId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentSubGroupItemId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ParentSubGroupItemId"), DbType.Int32, oss_alm_subgroupitem.ParentSubGroupItemId)
                End If     
            End If

            If Not (oss_alm_subgroupitem.Code Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, oss_alm_subgroupitem.Code)
            End If

            If Not (oss_alm_subgroupitem.SubGroupItemName Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemName"), DbType.String, oss_alm_subgroupitem.SubGroupItemName)
            End If

            If Not (oss_alm_subgroupitem.IsIndividual Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsIndividual"), DbType.Boolean, oss_alm_subgroupitem.IsIndividual)
            End If

            If Not (oss_alm_subgroupitem.SequenceNo Is Nothing) Then
                If oss_alm_subgroupitem.SequenceNo.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, oss_alm_subgroupitem.SequenceNo)
                End If     
            End If

            If Not (oss_alm_subgroupitem.SubTotalFrom Is Nothing) Then
                ' Decimal.MinValue serves as the NULL signal for the decimal subtotal columns, in
                ' the same way Int32.MinValue does for integers.
                If oss_alm_subgroupitem.SubTotalFrom.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubTotalFrom"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubTotalFrom"), DbType.Decimal, oss_alm_subgroupitem.SubTotalFrom)
                End If     
            End If

            If Not (oss_alm_subgroupitem.SubTotalTo Is Nothing) Then
                If oss_alm_subgroupitem.SubTotalTo.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubTotalTo"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubTotalTo"), DbType.Decimal, oss_alm_subgroupitem.SubTotalTo)
                End If     
            End If

            If Not (oss_alm_subgroupitem.CreatedBy Is Nothing) Then
                If oss_alm_subgroupitem.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, oss_alm_subgroupitem.CreatedBy)
                End If     
            End If

            If Not (oss_alm_subgroupitem.CreatedOn Is Nothing) Then
                ' A DateTime.MinValue CreatedOn clears the column to NULL. In Insert, the same
                ' value would simply have been stored as NULL.
                If oss_alm_subgroupitem.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, oss_alm_subgroupitem.CreatedOn)
                End If     
            End If

            If Not (oss_alm_subgroupitem.LastModifiedBy Is Nothing) Then
                If oss_alm_subgroupitem.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oss_alm_subgroupitem.LastModifiedBy)
                End If     
            End If

            If Not (oss_alm_subgroupitem.LastModifiedOn Is Nothing) Then
                If oss_alm_subgroupitem.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oss_alm_subgroupitem.LastModifiedOn)
                End If     
            End If


            ' The key parameter is bound only when the WHERE clause uses it. With custom criteria,
            ' SubGroupItemId on the object is ignored.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemId"), DbType.Int32, oss_alm_subgroupitem.SubGroupItemId)
            End If

            ' Returns the rows-affected count from ExecuteNonQuery. That count is 0 when the key
            ' or criteria match nothing, and can be above 1 with broad criteria.
            Try
                If (Not transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                Else
                    Return db.ExecuteNonQuery(dbCommand)
                End If
            Catch e As Exception
                Throw e
            Finally
                ' close the connection
                If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Delete Overloads"
        ''' <summary>
        ''' Delete method.
        ''' </summary>
        Public Shared Function Delete(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem) As Integer
            ' Deletes the single row whose key equals oss_alm_subgroupitem.SubGroupItemId; the
            ' other properties of the object are not used.
            Return Delete(oss_alm_subgroupitem, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal transaction As DbTransaction) As Integer
            Return Delete(oss_alm_subgroupitem, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(oss_alm_subgroupitem, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria-only overloads pass Nothing for the object. The full Delete reads the
        ''' object's key only when criteria is empty, so the criteria here must be non-empty.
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

#Region "Delete"
        ''' <summary>
        ''' Delete method.
        ''' </summary>
        Public Shared Function Delete(ByVal oss_alm_subgroupitem As oss_alm_SubGroupItem, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		
            ' Same connection resolution as Insert and Update: an empty name falls back to the
            ' configured default.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from oss_alm_SubGroupItem")

            ' Empty criteria means a delete by key through a typed parameter. Otherwise the
            ' criteria text follows "where" as given, for example "SubGroupId = 3" deletes every
            ' item of that subgroup.
            If String.IsNullOrEmpty(criteria) Then

			    sqlCommand.AppendFormat(" where SubGroupItemId =  {0}", db.BuildParameterName("SubGroupItemId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' This test must match the one that built the WHERE clause, so the @SubGroupItemId
            ' placeholder is bound exactly when it appears in the text.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SubGroupItemId"), DbType.Int32, oss_alm_subgroupitem.SubGroupItemId)
            End If

            ' Returns how many rows were removed. Inside a transaction the delete is not final
            ' until the caller commits.
            Try
                If (Not transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                Else
                    Return db.ExecuteNonQuery(dbCommand)
                End If
            Catch e As Exception
                Throw e
            Finally
                ' close the connection
                If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function
#End Region

#Region "Retrieve"
        ''' <summary>
        ''' Retrieve method.
        ''' </summary>
         Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of oss_alm_SubGroupItem)

            ' All columns are selected. BuildList reads them by name, so the table must expose
            ' every column that BuildList reads.
            Dim query As String = "select * from oss_alm_SubGroupItem"
            ' The criteria is appended verbatim after " where ". For example, "SubGroupId = 3
            ' order by SequenceNo" yields "select * from oss_alm_SubGroupItem where SubGroupId = 3
            ' order by SequenceNo". Empty criteria returns every row.
            If (Not String.IsNullOrEmpty(criteria)) Then
                query = query + " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
			
            Try

                    ' The reader is filled into objects while still open, inside the Try, because
                    ' BuildList consumes it row by row before the Finally closes it.
                    dataReader = db.ExecuteReader(CommandType.Text, query)
            	 Return BuildList(dataReader)
            Catch e As Exception
                Throw e
            Finally
                             ' The reader is closed on both success and failure. The IsClosed
                             ' check avoids a second close when the reader has already been
                             ' closed.
                             If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
                               
                  dataReader.Close()
                              End If

            End Try
           
			
        End Function
		
		''' <summary>
        ''' Retrieve method.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of oss_alm_SubGroupItem)
            ' Both arguments are empty, so the whole table is read through the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function
		
		''' <summary>
        ''' Retrieve method.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of oss_alm_SubGroupItem)
            Return Retrieve(criteria, String.Empty)
        End Function
		

        ''' <summary>
        ''' The key is formatted into criteria text, for example 42 becomes "SubGroupItemId = 42",
        ''' and the general Retrieve is reused. Only the first match is returned, or Nothing when no
        ''' row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal subgroupitemid As Integer, ByVal connectionStringName As String) As oss_alm_SubGroupItem
            Dim lstoss_alm_SubGroupItem As List(Of oss_alm_SubGroupItem) = Retrieve(String.Format("SubGroupItemId = {0}", subgroupitemid), connectionStringName)
            If (lstoss_alm_SubGroupItem.Count = 0) Then
				Return Nothing
			End If
            Return lstoss_alm_SubGroupItem(0)
		End Function
		''' <summary>
		''' Uses the default connection string; callers must check for Nothing when the key does not
		''' exist.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal subgroupitemid As Integer) As oss_alm_SubGroupItem
			Return RetrieveByKey(subgroupitemid, String.Empty)
		End Function
		
		''' <summary>
		''' Builds one new object per row. A column holding DBNull leaves that property at the value
		''' a new oss_alm_SubGroupItem starts with, rather than assigning anything.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of oss_alm_SubGroupItem)

			Dim loss_alm_SubGroupItemList As New List(Of oss_alm_SubGroupItem)
            Dim oss_alm_subgroupitem As oss_alm_SubGroupItem

				While dataReader.Read()

					' A fresh instance is needed for each row; reusing one would make every list
					' entry point to the same object holding the last row.
					oss_alm_subgroupitem = New oss_alm_SubGroupItem()

 						' Columns are looked up by name, not ordinal, so the column order returned
 						' by "select *" does not matter. A missing column raises an exception from
 						' the reader.
 						If Not IsDBNull(dataReader("SubGroupItemId")) Then _
						oss_alm_subgroupitem.SubGroupItemId = CType(dataReader("SubGroupItemId"), Integer) 
						If Not IsDBNull(dataReader("SubGroupId")) Then _
						oss_alm_subgroupitem.SubGroupId = CType(dataReader("SubGroupId"), Integer) 
						If Not IsDBNull(dataReader("ParentSubGroupItemId")) Then _
						oss_alm_subgroupitem.ParentSubGroupItemId = CType(dataReader("ParentSubGroupItemId"), Integer) 
						If Not IsDBNull(dataReader("Code")) Then _
						oss_alm_subgroupitem.Code = CType(dataReader("Code"), String) 
						If Not IsDBNull(dataReader("SubGroupItemName")) Then _
						oss_alm_subgroupitem.SubGroupItemName = CType(dataReader("SubGroupItemName"), String) 
						If Not IsDBNull(dataReader("IsIndividual")) Then _
						oss_alm_subgroupitem.IsIndividual = CType(dataReader("IsIndividual"), Boolean) 
						If Not IsDBNull(dataReader("SequenceNo")) Then _
						oss_alm_subgroupitem.SequenceNo = CType(dataReader("SequenceNo"), Integer) 
						If Not IsDBNull(dataReader("SubTotalFrom")) Then _
						oss_alm_subgroupitem.SubTotalFrom = CType(dataReader("SubTotalFrom"), Decimal) 
						If Not IsDBNull(dataReader("SubTotalTo")) Then _
						oss_alm_subgroupitem.SubTotalTo = CType(dataReader("SubTotalTo"), Decimal) 
						' CType converts the boxed database values to the property types; a column
						' whose database type does not convert, such as non-numeric text for
						' CreatedBy, would throw here.
						If Not IsDBNull(dataReader("CreatedBy")) Then _
						oss_alm_subgroupitem.CreatedBy = CType(dataReader("CreatedBy"), Integer) 
						If Not IsDBNull(dataReader("CreatedOn")) Then _
						oss_alm_subgroupitem.CreatedOn = CType(dataReader("CreatedOn"), Date) 
						If Not IsDBNull(dataReader("LastModifiedBy")) Then _
						oss_alm_subgroupitem.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer) 
						If Not IsDBNull(dataReader("LastModifiedOn")) Then _
						oss_alm_subgroupitem.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date) 
						
						       loss_alm_SubGroupItemList.Add(oss_alm_subgroupitem)
					End While
					' An empty result set gives an empty list, not Nothing, which RetrieveByKey
					' relies on when it checks Count.
					Return loss_alm_SubGroupItemList
		End Function
#End Region

#Region "ToDataTable"

		''' <summary>
		''' Maps each DataRow onto a new object by matching every public property name to a column
		''' name. Each property needs a column of the same name, and each value must be assignable
		''' to the property's type.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of oss_alm_SubGroupItem)
            Dim dr As DataRow
            ' An empty table returns Nothing instead of an empty list, unlike Retrieve, so callers
            ' must check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim oss_alm_subgroupitemList As List(Of oss_alm_SubGroupItem) = New List(Of oss_alm_SubGroupItem)()
            ' This first instance only supplies the type for GetProperties; a new instance is
            ' created for every row in the loop.
            Dim oss_alm_subgroupitem As New oss_alm_SubGroupItem()
            Dim properties As PropertyInfo() = oss_alm_subgroupitem.[GetType]().GetProperties()
            Dim i As Integer = 0
            While i < dt.Rows.Count
                dr = dt.Rows(i)
                oss_alm_subgroupitem = New oss_alm_SubGroupItem()
                For Each info As PropertyInfo In properties
                    ' DBNull is turned into Nothing for the property. For a Nullable property this
                    ' gives an unset value, and for a String it gives Nothing.
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(oss_alm_subgroupitem, Nothing, Nothing)
                    Else
                        info.SetValue(oss_alm_subgroupitem, dr(info.Name), Nothing)
                    End If
                Next
                oss_alm_subgroupitemList.Add(oss_alm_subgroupitem)
                i += 1
            End While
            oss_alm_subgroupitem = Nothing
            properties = Nothing
            Return oss_alm_subgroupitemList
        End Function

        ''' <summary>
        ''' Converts the list into a DataTable with one column per public property of the first
        ''' item's runtime type and one row per item. The same property array is used for every row,
        ''' so all items are read through the first item's property set.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal oss_alm_subgroupitemList As List(Of oss_alm_SubGroupItem)) As DataTable
            Dim dr As DataRow
            ' An empty list returns Nothing, because without a first item there is no type from
            ' which to build the columns.
            If oss_alm_subgroupitemList.Count = 0 Then
                Return Nothing
            End If
            Dim properties As PropertyInfo() = oss_alm_subgroupitemList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim i As Integer = 0
            While i < properties.Length
                Dim info As PropertyInfo = properties(i)
                ' DataColumn cannot take a Nullable type, so the underlying type is extracted from
                ' the type's text. For Nullable(Of Integer) the text
                ' "System.Nullable`1[System.Int32]" becomes "System.Int32" after taking the part
                ' from "[" and removing the brackets. Type.GetType is called with throwOnError
                ' False and ignoreCase True.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic properties such as String keep their own type as the column
                    ' type.
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
                i += 1
            End While
            Dim oss_alm_subgroupitem As oss_alm_SubGroupItem
            i = 0
            While i < oss_alm_subgroupitemList.Count
                oss_alm_subgroupitem = oss_alm_subgroupitemList(i)
                dr = dt.NewRow()

                For Each info As PropertyInfo In properties
                    ' The property is read twice: once to test for Nothing, which becomes
                    ' DBNull.Value because DataRow cells cannot hold Nothing, and once to store
                    ' the value itself.
                    If info.GetValue(oss_alm_subgroupitem, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(oss_alm_subgroupitem, Nothing)
                    End If
                Next
                ' NewRow only creates a row matching the table's columns; Rows.Add is what puts it
                ' into the table, in list order.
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
