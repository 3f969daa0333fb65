Imports System.Reflection
Imports System.Text
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    ''' <summary>
    ''' This object represents the properties and methods of a b_Code Collection.
    ''' </summary>
    Public Class b_CodeDalc

#Region "Insert Method "
        ''' <summary>
        ''' The Insert method persists a new b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <remarks>Using this method a new record is inserted into the data store b_Code table.</remarks>
        Public Shared Sub Insert(ByVal b_code As b_Code)
            b_CodeDalc.Insert(b_code, DirectCast(Nothing, DbTransaction), [String].Empty)
        End Sub

        ''' <summary>
        ''' The Insert method persists a new b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <remarks>Using this method a new record is inserted into the data store b_Code table.</remarks>
        Public Shared Sub Insert(ByVal b_code As b_Code, ByVal connectionStringName As String)
            b_CodeDalc.Insert(b_code, DirectCast(Nothing, DbTransaction), connectionStringName)
        End Sub

        ''' <summary>
        ''' The Insert method persists a new b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method a new record is inserted into the data store b_Code table.</remarks>
        Public Shared Sub Insert(ByVal b_code As b_Code, ByVal transaction As DbTransaction)
            b_CodeDalc.Insert(b_code, transaction, [String].Empty)
        End Sub

        ''' <summary>
        ''' The Insert method persists a new b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method a new record is inserted into the data store b_Code table.</remarks>
        Public Shared Sub Insert(ByVal b_code As b_Code, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim parameterValue As Object

            Dim commandText As New StringBuilder()
            commandText.Append("insert into b_Code(")

            commandText.Append("[CodeId], [MainCode], [SubCode], [Description], [Param1], [Param2], [IsSysEntry], [CodeLogic], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

            commandText.Append(") values( ")
            commandText.AppendFormat("{0}", db.BuildParameterName("CodeId"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("MainCode"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("SubCode"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("Description"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("Param1"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("Param2"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("IsSysEntry"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("CodeLogic"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))

            commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

            commandText.Append(")")

            command = db.GetSqlStringCommand(commandText.ToString())

            If b_code.CodeId IsNot Nothing Then
                parameterValue = b_code.CodeId
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("CodeId"), DbType.[Int32], parameterValue)

            If b_code.MainCode IsNot Nothing Then
                parameterValue = b_code.MainCode
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("MainCode"), DbType.[String], parameterValue)

            If b_code.SubCode IsNot Nothing Then
                parameterValue = b_code.SubCode
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("SubCode"), DbType.[String], parameterValue)

            If b_code.Description IsNot Nothing Then
                parameterValue = b_code.Description
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("Description"), DbType.[String], parameterValue)

            If b_code.Param1 IsNot Nothing Then
                parameterValue = b_code.Param1
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("Param1"), DbType.[String], parameterValue)

            If b_code.Param2 IsNot Nothing Then
                parameterValue = b_code.Param2
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("Param2"), DbType.[String], parameterValue)

            If b_code.IsSysEntry IsNot Nothing Then
                parameterValue = b_code.IsSysEntry
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("IsSysEntry"), DbType.[Boolean], parameterValue)

            If b_code.CodeLogic IsNot Nothing Then
                parameterValue = b_code.CodeLogic
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("CodeLogic"), DbType.[String], parameterValue)

            If b_code.CreatedBy IsNot Nothing Then
                parameterValue = b_code.CreatedBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.[Int32], parameterValue)

            If b_code.CreatedOn IsNot Nothing Then
                parameterValue = b_code.CreatedOn
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.[DateTime], parameterValue)

            If b_code.LastModifiedBy IsNot Nothing Then
                parameterValue = b_code.LastModifiedBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.[Int32], parameterValue)

            If b_code.LastModifiedOn IsNot Nothing Then
                parameterValue = b_code.LastModifiedOn
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.[DateTime], parameterValue)

            Try
                ' Check if Transaction is provided or not, and then execute 
                ' appropiate version of ExecuteScalar
                If transaction Is Nothing Then
                    db.ExecuteScalar(command)
                Else
                    db.ExecuteScalar(command, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End Try

        End Sub
#End Region

#Region "Update Methods"

        ''' <summary>
        ''' The Update method persists changes to a b_code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <remarks>Using this method a existing record is updated in the data store b_Code table.</remarks>
        Public Shared Function Update(ByVal b_code As b_Code) As Integer
            Return b_CodeDalc.Update(b_code, Nothing, DirectCast(Nothing, DbTransaction), [String].Empty)
        End Function

        ''' <summary>
        ''' The Update method persists changes to a b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method a existing record is updated in the data store b_Code table.</remarks>
        Public Shared Function Update(ByVal b_code As b_Code, ByVal transaction As DbTransaction) As Integer
            Return b_CodeDalc.Update(b_code, Nothing, transaction, [String].Empty)
        End Function

        ''' <summary>
        ''' The Update method persists changes to a b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method a existing record is updated in the data store b_Code table.</remarks>
        Public Shared Function Update(ByVal b_code As b_Code, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return b_CodeDalc.Update(b_code, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The Update method persists changes to a b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="criteria">Condition based on which update is performed</param>
        ''' <remarks>Using this method a existing record is updated in the data store b_Code table.</remarks>
        Public Shared Function Update(ByVal b_code As b_Code, ByVal criteria As String) As Integer
            Return b_CodeDalc.Update(b_code, criteria, DirectCast(Nothing, DbTransaction), [String].Empty)
        End Function
        ''' <summary>
        ''' The Update method persists changes to a b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="criteria">Condition based on which update is performed</param>
        ''' <remarks>Using this method a existing record is updated in the data store b_Code table.</remarks>
        Public Shared Function Update(ByVal b_code As b_Code, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return b_CodeDalc.Update(b_code, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
        End Function
        ''' <summary>
        ''' The Update method persists changes to a b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="criteria">Condition based on which update is performed</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method a existing record is updated in the data store b_Code table.</remarks>
        Public Shared Function Update(ByVal b_code As b_Code, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return b_CodeDalc.Update(b_code, criteria, transaction, [String].Empty)
        End Function
        ''' <summary>
        ''' The Update method persists changes to a b_Code record into the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="criteria">Condition based on which update is performed</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method a existing record is updated in the data store b_Code table.</remarks>
        Public Shared Function Update(ByVal b_code As b_Code, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim commandText As New StringBuilder()

            If b_code.MainCode IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("MainCode = {0}", db.BuildParameterName("MainCode"))
            End If
            If b_code.SubCode IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("SubCode = {0}", db.BuildParameterName("SubCode"))
            End If
            If b_code.Description IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
            End If
            If b_code.Param1 IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("Param1 = {0}", db.BuildParameterName("Param1"))
            End If
            If b_code.Param2 IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("Param2 = {0}", db.BuildParameterName("Param2"))
            End If
            If b_code.IsSysEntry IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("IsSysEntry = {0}", db.BuildParameterName("IsSysEntry"))
            End If
            If b_code.CodeLogic IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("CodeLogic = {0}", db.BuildParameterName("CodeLogic"))
            End If
            If b_code.CreatedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If b_code.CreatedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If b_code.LastModifiedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If b_code.LastModifiedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If

                commandText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If commandText.Length = 0 Then
                Return 0
            End If

            If [String].IsNullOrEmpty(criteria) Then
                commandText.AppendFormat("  where  CodeId = {0}", db.BuildParameterName("CodeId"))
            Else
                commandText.AppendFormat(" where {0}", criteria)
            End If

            commandText.Insert(0, "update b_Code set ")
            command = db.GetSqlStringCommand(commandText.ToString())

            If b_code.MainCode IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("MainCode"), DbType.[String], b_code.MainCode)
            End If
            If b_code.SubCode IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("SubCode"), DbType.[String], b_code.SubCode)
            End If
            If b_code.Description IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("Description"), DbType.[String], b_code.Description)
            End If
            If b_code.Param1 IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("Param1"), DbType.[String], b_code.Param1)
            End If
            If b_code.Param2 IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("Param2"), DbType.[String], b_code.Param2)
            End If
            If b_code.IsSysEntry IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("IsSysEntry"), DbType.[Boolean], b_code.IsSysEntry)
            End If
            If b_code.CodeLogic IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("CodeLogic"), DbType.[String], b_code.CodeLogic)
            End If
            If b_code.CreatedBy IsNot Nothing Then
                If b_code.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.[Int32], DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.[Int32], b_code.CreatedBy)
                End If
            End If
            If b_code.CreatedOn IsNot Nothing Then
                If b_code.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.[DateTime], DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.[DateTime], b_code.CreatedOn)
                End If
            End If
            If b_code.LastModifiedBy IsNot Nothing Then
                If b_code.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.[Int32], DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.[Int32], b_code.LastModifiedBy)
                End If
            End If
            If b_code.LastModifiedOn IsNot Nothing Then
                If b_code.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.[DateTime], DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.[DateTime], b_code.LastModifiedOn)
                End If
            End If

            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("CodeId"), DbType.[Int32], b_code.CodeId)
            End If
            Try
                ' Check if Transaction is provided or not, and then execute 
                ' appropiate version of ExecuteNonQuery
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(command)
                Else
                    Return db.ExecuteNonQuery(command, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End Try

        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' The Delete method deletes a b_Code record from the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <remarks>Using this method a record is deleted from the data store b_Code table.</remarks>
        Public Shared Function Delete(ByVal b_code As b_Code) As Integer
            Return b_CodeDalc.Delete(b_code, Nothing, DirectCast(Nothing, DbTransaction), [String].Empty)
        End Function
        ''' <summary>
        ''' The Delete method deletes a b_Code record from the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method a record is deleted from the data store b_Code table.</remarks>
        Public Shared Function Delete(ByVal b_code As b_Code, ByVal transaction As DbTransaction) As Integer
            Return b_CodeDalc.Delete(b_code, Nothing, transaction, [String].Empty)
        End Function
        ''' <summary>
        ''' The Delete method deletes a b_Code record from the data store.
        ''' </summary>
        ''' <param name="b_code">A instance of the <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> class that contains the data to be persisted.</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method a record is deleted from the data store b_Code table.</remarks>
        Public Shared Function Delete(ByVal b_code As b_Code, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return b_CodeDalc.Delete(b_code, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' The Delete method deletes record(s) from the b_Code table that matches the supplied criteria.
        ''' </summary>
        ''' <param name="criteria">Criteria for deleting record(s) from the b_Code table.</param>
        ''' <remarks>Using this method record(s) are deleted from the data store b_Code table.</remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return b_CodeDalc.Delete(DirectCast(Nothing, b_Code), criteria, DirectCast(Nothing, DbTransaction), [String].Empty)
        End Function
        ''' <summary>
        ''' The Delete method deletes record(s) from the b_Code table that matches the supplied criteria.
        ''' </summary>
        ''' <param name="criteria">Criteria for deleting record(s) from the b_Code table.</param>
        ''' <param name="connectionStringName"> Connection String Name</param>
        ''' <remarks>Using this method record(s) are deleted from the data store b_Code table.</remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return b_CodeDalc.Delete(DirectCast(Nothing, b_Code), criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
        End Function
        ''' <summary>
        ''' The Delete method deletes record(s) from the b_Code table that matches the supplied criteria.
        ''' </summary>
        ''' <param name="criteria">Criteria for deleting record(s) from the b_Code table.</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method record(s) are deleted from the data store b_Code table.</remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return b_CodeDalc.Delete(DirectCast(Nothing, b_Code), criteria, transaction, [String].Empty)
        End Function
        ''' <summary>
        ''' The Delete method deletes record(s) from the b_Code table that matches the supplied criteria.
        ''' </summary>        
        ''' <param name="criteria">Criteria for deleting record(s) from the b_Code table.</param>
        ''' <param name="transaction">A instance of <see cref="DbTransaction">DbTransaction</see></param>
        ''' <remarks>Using this method record(s) are deleted from the data store b_Code table.</remarks>
        Public Shared Function Delete(ByVal b_code As b_Code, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim commandText As New StringBuilder()

            commandText.AppendFormat("delete from b_Code")

            If [String].IsNullOrEmpty(criteria) Then
                commandText.AppendFormat(" where CodeId =  {0}", db.BuildParameterName("CodeId"))
            Else
                commandText.AppendFormat(" where {0}", criteria)
            End If

            command = db.GetSqlStringCommand(commandText.ToString())

            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("CodeId"), DbType.[Int32], b_code.CodeId)
            End If

            Try
                ' Check if Transaction is provided or not, and then execute 
                ' appropiate version of ExecuteNonQuery
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(command)
                Else
                    Return db.ExecuteNonQuery(command, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods"
        ''' <summary>
        ''' The Retrieve method returns b_Code record from the data store that matches the specified  criteria.
        ''' </summary>
        ''' <param name="criteria">Condition for retrieving data</param>
        ''' <param name="connectionStringName"> Connection String Name</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Code)

            Dim commandText As String = "select * from b_Code"
            If Not [String].IsNullOrEmpty(criteria) Then
                commandText += " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing

            Try
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, commandText), DbDataReader)
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' The Retrieve method returns all the records in b_Code table.
        ''' </summary>
        ''' <returns>List containing the b_Code objects.</returns>
        ''' <remarks>
        ''' List of all the records in b_Code table.
        ''' returns empty list if no b_Code is available.
        ''' </remarks>
        Public Shared Function Retrieve() As List(Of b_Code)
            Return b_CodeDalc.Retrieve([String].Empty, [String].Empty)
        End Function
        ''' <summary>
        ''' The Retrieve method returns record(s) from the b_Code table that match the supplied criteria.
        ''' </summary>
        ''' <param name="criteria">Where criteria.</param>
        ''' <returns>List of <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> </returns>
        ''' <remarks> List of <see cref="Pelravia.Bank.Model.b_Code">b_Code</see> containing the record(s) that match the supplied criteria else empty list.</remarks>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_Code)

            Return b_CodeDalc.Retrieve(criteria, [String].Empty)
        End Function
        ''' <summary>
        ''' The Retrieve method returns record from the b_Code table that match the specified primary key.
        ''' </summary>        
        ''' <returns><see cref="Pelravia.Bank.Model.b_Code">b_Code</see> or null.</returns>
        ''' <remarks>b_Code object for the given primary key or null in case no record found for the given primary key.</remarks>
        Public Shared Function RetrieveByKey(ByVal codeid As Int32, ByVal connectionStringName As String) As b_Code

            Dim accountList As List(Of b_Code) = b_CodeDalc.Retrieve(String.Format("CodeId = {0}", codeid), connectionStringName)
            If accountList.Count = 0 Then
                Return Nothing
            Else
                Return accountList(0)
            End If

        End Function
        ''' <summary>
        ''' The Retrieve method returns record from the b_Code table that match the specified primary key.
        ''' </summary>        
        ''' <returns><see cref="Pelravia.Bank.Model.b_Code">b_Code</see> or null.</returns>
        ''' <remarks>b_Code object for the given primary key or null in case no record found for the given primary key.</remarks>
        Public Shared Function RetrieveByKey(ByVal codeid As Int32) As b_Code

            Return b_CodeDalc.RetrieveByKey(codeid, [String].Empty)
        End Function
#End Region

#Region "Private Methods "

        ''' <summary>
        ''' This method is used for creating a collection of items
        ''' </summary>
        ''' <returns>Returns a List of items</returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_Code)

            Dim temp As b_Code
            Dim objList As New List(Of b_Code)()

            ' iterate through the data reader and create records
            While dataReader.Read()
                temp = New b_Code()

                If Not IsDBNull(dataReader("CodeId")) Then
                    temp.CodeId = Convert.ToInt32(dataReader("CodeId"))
                End If
                If Not IsDBNull(dataReader("MainCode")) Then
                    temp.MainCode = Convert.ToString(dataReader("MainCode"))
                End If
                If Not IsDBNull(dataReader("SubCode")) Then
                    temp.SubCode = Convert.ToString(dataReader("SubCode"))
                End If
                If Not IsDBNull(dataReader("Description")) Then
                    temp.Description = Convert.ToString(dataReader("Description"))
                End If
                If Not IsDBNull(dataReader("Param1")) Then
                    temp.Param1 = Convert.ToString(dataReader("Param1"))
                End If
                If Not IsDBNull(dataReader("Param2")) Then
                    temp.Param2 = Convert.ToString(dataReader("Param2"))
                End If
                If Not IsDBNull(dataReader("IsSysEntry")) Then
                    temp.IsSysEntry = Convert.ToBoolean(dataReader("IsSysEntry"))
                End If
                If Not IsDBNull(dataReader("CodeLogic")) Then
                    temp.CodeLogic = Convert.ToString(dataReader("CodeLogic"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    temp.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    temp.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    temp.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    temp.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
                End If


                objList.Add(temp)
            End While
            Return objList

        End Function

#End Region


#Region "ToList"
        ''' <summary>
        ''' Converts DataTable to list of b_Code objects
        ''' </summary>
        ''' <param name="dt">DataTable to be converted to list</param>
        ''' <returns>Returns<list type="b_Code">list of b_Code</list></returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Code)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim objList As List(Of b_Code) = New List(Of b_Code)()
            Dim temp As New b_Code()

            Dim t As Type = temp.[GetType]()

            Dim pia As PropertyInfo() = t.GetProperties()

            For i As Integer = 0 To dt.Rows.Count - 1

                'Intialize the object
                Dim rw As DataRow = dt.Rows(i)
                temp = New b_Code()

                'Assign all the properties of object with appropriate values
                For Each p As PropertyInfo In pia
                    If rw(p.Name) Is DBNull.Value Then
                        p.SetValue(temp, Nothing, Nothing)
                    Else
                        p.SetValue(temp, rw(p.Name), Nothing)
                    End If
                Next

                'Add object to list
                objList.Add(temp)
            Next
            temp = Nothing
            pia = Nothing
            Return objList
        End Function
#End Region
#Region "ToDataTable"
        ''' <summary>
        ''' Converts list of b_Code to datatable
        ''' </summary>
        ''' <param name="b_codeList">List of b_Code type object</param>
        ''' <returns>Returns<see cref="DataTable">datatable</see> containing records</returns>
        Public Shared Function ToDataTable(ByVal b_codeList As List(Of b_Code)) As DataTable
            If b_codeList.Count = 0 Then
                Return Nothing
            End If

            Dim temp As b_Code = b_codeList(0)
            Dim t As Type = temp.[GetType]()
            Dim pia As PropertyInfo() = t.GetProperties()

            Dim dt As New DataTable()

            For cnt As Integer = 0 To pia.Length - 1
                Dim pi As PropertyInfo = pia(cnt)
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
            Next

            Dim rw As DataRow

            For i As Integer = 0 To b_codeList.Count - 1
                temp = b_codeList(i)
                rw = dt.NewRow()

                For Each pi As PropertyInfo In pia
                    If pi.GetValue(temp, Nothing) Is Nothing Then
                        rw(pi.Name) = DBNull.Value
                    Else
                        rw(pi.Name) = pi.GetValue(temp, Nothing)
                    End If
                Next

                dt.Rows.Add(rw)
            Next
            rw = Nothing
            pia = Nothing
            Return dt
        End Function
#End Region

    End Class
End Namespace
