#Region " Imports "

Imports Pelravia.Bank.Model
Imports System.Collections.Generic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Text
Imports System.Reflection


#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Reads and writes rows of the h_EmpInsurance table for h_EmpInsurance objects through the
    ''' Enterprise Library Database abstraction, and converts between lists of those objects and
    ''' DataTables. Each group of public overloads fills in defaults and forwards to one full method
    ''' that takes the entity, optional criteria text, an optional DbTransaction and an optional
    ''' connection string name. An empty name falls back to ConfigManager.ConnectionStringName. The
    ''' full methods build parameterised SQL text, bind values, and run the command either on a
    ''' connection of their own or inside the caller's transaction. Retrieval streams a reader
    ''' through BuildList, while ToListOfObjects and ToDataTable map by reflection, matching
    ''' property names to column names; the class holds no state of its own.
    ''' </summary>
    Public Class h_EmpInsuranceDalc

#Region " Insert Methods "

        ''' <summary>
        ''' This method inserts a record into the h_EmpInsurance table.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_empinsurance As h_EmpInsurance)

            ' Passing Nothing for the ByRef identity argument binds it to a temporary zero, so the
            ' identity written by the full overload is thrown away here, as in the other overloads
            ' that take no EmpInsuranceId parameter.
            Insert(h_empinsurance, Nothing, String.Empty, Nothing)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the h_EmpInsurance table.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_empinsurance As h_EmpInsurance, ByVal connectionStringName As String)

            Insert(h_empinsurance, Nothing, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the h_EmpInsurance table.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_empinsurance As h_EmpInsurance, ByRef EmpInsuranceId As Integer)

            ' Forwarding the caller's own ByRef variable lets the full overload write the new
            ' identity straight back into it; after an insert that creates row 1001, the caller's
            ' variable holds 1001.
            Insert(h_empinsurance, Nothing, String.Empty, EmpInsuranceId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the h_EmpInsurance table.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_empinsurance As h_EmpInsurance, ByVal connectionStringName As String, ByRef EmpInsuranceId As Integer)

            Insert(h_empinsurance, Nothing, connectionStringName, EmpInsuranceId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the h_EmpInsurance table.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_empinsurance As h_EmpInsurance, ByVal transaction As DbTransaction, ByRef EmpInsuranceId As Integer)

            ' With a transaction and an empty name, the Database is still created from the default
            ' configured name, but the command runs on the transaction's own connection.
            Insert(h_empinsurance, transaction, String.Empty, EmpInsuranceId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the h_EmpInsurance table.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_empinsurance As h_EmpInsurance, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Insert(h_empinsurance, transaction, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the h_EmpInsurance table
        ''' </summary>
        Public Shared Sub Insert(ByVal h_empinsurance As h_EmpInsurance, ByVal transaction As DbTransaction)

            Insert(h_empinsurance, transaction, String.Empty, Nothing)

        End Sub


        ''' <summary>
        ''' This method inserts a record into the h_EmpInsurance table and returns the new identity in EmpInsuranceId.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_empinsurance As h_EmpInsurance, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EmpInsuranceId As Integer)

            ' An empty or null name selects the name held by ConfigManager; any other value is
            ' handed to DatabaseFactory as is, so it must name a connection string that exists in
            ' configuration.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim paramValue As Object
            Dim sqlCommand As New StringBuilder

            ' The column list and the value list below must stay in the same order; EmpInsuranceId
            ' is left out because its value comes back from scope_identity.
            sqlCommand.Append("insert into h_EmpInsurance(")
            sqlCommand.Append("[EmployeeId], [InsCompName], [PolicyName], [PolicyNumber], [Duration], [Unit], [PremiumAmount], [InsuredAmount], [Remarks], [CreatedBy], [CreatedOn], [ModifiedBy], [ModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName decorates each name for the provider, e.g. an @ prefix on SQL
            ' Server, and the same call is used again when binding, so placeholders and parameter
            ' names match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InsCompName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PolicyName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PolicyNumber"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Duration"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Unit"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PremiumAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InsuredAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ModifiedOn"))
            sqlCommand.Append(")")
            ' Putting scope_identity in the same batch makes ExecuteScalar return the identity
            ' generated by this insert in this scope, not one produced by other statements on the
            ' server.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' A nullable without a value is bound as DBNull.Value so the column receives NULL,
            ' since ADO.NET treats a parameter holding Nothing as not supplied.
            If h_empinsurance.EmployeeId.HasValue Then
                paramValue = h_empinsurance.EmployeeId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, paramValue)

            ' String fields are tested for Nothing only, so an empty string is stored as an empty
            ' string rather than NULL.
            If Not h_empinsurance.InsCompName Is Nothing Then
                paramValue = h_empinsurance.InsCompName
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InsCompName"), DbType.String, paramValue)

            If Not h_empinsurance.PolicyName Is Nothing Then
                paramValue = h_empinsurance.PolicyName
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PolicyName"), DbType.String, paramValue)

            If Not h_empinsurance.PolicyNumber Is Nothing Then
                paramValue = h_empinsurance.PolicyNumber
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PolicyNumber"), DbType.String, paramValue)

            If h_empinsurance.Duration.HasValue Then
                paramValue = h_empinsurance.Duration
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Duration"), DbType.Int32, paramValue)

            If h_empinsurance.Unit.HasValue Then
                paramValue = h_empinsurance.Unit
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Unit"), DbType.Int32, paramValue)

            If h_empinsurance.PremiumAmount.HasValue Then
                paramValue = h_empinsurance.PremiumAmount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PremiumAmount"), DbType.Decimal, paramValue)

            If h_empinsurance.InsuredAmount.HasValue Then
                paramValue = h_empinsurance.InsuredAmount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InsuredAmount"), DbType.Decimal, paramValue)

            If Not h_empinsurance.Remarks Is Nothing Then
                paramValue = h_empinsurance.Remarks
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramValue)

            If h_empinsurance.CreatedBy.HasValue Then
                paramValue = h_empinsurance.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            ' Only the two date columns also treat DateTime.MinValue as missing and store NULL;
            ' integer and decimal fields are written as given here even when they hold MinValue,
            ' whereas Update turns those into NULL.
            If h_empinsurance.CreatedOn.HasValue AndAlso h_empinsurance.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = h_empinsurance.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If h_empinsurance.ModifiedBy.HasValue Then
                paramValue = h_empinsurance.ModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedBy"), DbType.Int32, paramValue)

            If h_empinsurance.ModifiedOn.HasValue AndAlso h_empinsurance.ModifiedOn.Value <> DateTime.MinValue Then
                paramValue = h_empinsurance.ModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedOn"), DbType.DateTime, paramValue)

            Try
                If transaction Is Nothing Then
                    ' scope_identity yields a numeric value, which CInt converts; a returned
                    ' decimal 1001 becomes the Integer 1001 in the ByRef argument.
                    EmpInsuranceId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    EmpInsuranceId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owns it; with a transaction the
                ' connection belongs to the caller, who must commit or roll back, and closing it
                ' here would break the rest of that transaction.
                If transaction Is Nothing Then
                    If (dbCommand.Connection Is Nothing = False AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' This method updates a record in the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Update(ByVal h_empinsurance As h_EmpInsurance) As Int32

            ' Overloads without criteria update the row whose EmpInsuranceId equals the entity's
            ' key; overloads with criteria update every row the criteria text matches.
            Return Update(h_empinsurance, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Update(ByVal h_empinsurance As h_EmpInsurance, ByVal transaction As DbTransaction) As Int32

            Return Update(h_empinsurance, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Update(ByVal h_empinsurance As h_EmpInsurance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Return Update(h_empinsurance, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' This method updates a record in the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Update(ByVal h_empinsurance As h_EmpInsurance, ByVal criteria As String) As Int32

            Return Update(h_empinsurance, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Update(ByVal h_empinsurance As h_EmpInsurance, ByVal criteria As String, ByVal connectionStringName As String) As Int32

            Return Update(h_empinsurance, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' This method updates a record in the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Update(ByVal h_empinsurance As h_EmpInsurance, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Return Update(h_empinsurance, criteria, transaction, String.Empty)

        End Function


        ''' <summary>
        ''' This method updates a record in the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Update(ByVal h_empinsurance As h_EmpInsurance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            ' The SET clause lists only properties that are not Nothing, so an unset property
            ' keeps its current column value; numeric and date columns are set to NULL through the
            ' MinValue sentinels handled further down.
            If Not h_empinsurance.EmployeeId Is Nothing Then
                ' The builder stays empty until the first assignment is appended, which is how the
                ' comma is skipped before the first column; it is also why the update prefix is
                ' only added at the end.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If
            If Not h_empinsurance.InsCompName Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("InsCompName = {0}", db.BuildParameterName("InsCompName"))
            End If
            If Not h_empinsurance.PolicyName Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("PolicyName = {0}", db.BuildParameterName("PolicyName"))
            End If
            If Not h_empinsurance.PolicyNumber Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("PolicyNumber = {0}", db.BuildParameterName("PolicyNumber"))
            End If
            If Not h_empinsurance.Duration Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Duration = {0}", db.BuildParameterName("Duration"))
            End If
            If Not h_empinsurance.Unit Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Unit = {0}", db.BuildParameterName("Unit"))
            End If
            If Not h_empinsurance.PremiumAmount Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("PremiumAmount = {0}", db.BuildParameterName("PremiumAmount"))
            End If
            If Not h_empinsurance.InsuredAmount Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("InsuredAmount = {0}", db.BuildParameterName("InsuredAmount"))
            End If
            If Not h_empinsurance.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If Not h_empinsurance.CreatedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If Not h_empinsurance.CreatedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If Not h_empinsurance.ModifiedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("ModifiedBy = {0}", db.BuildParameterName("ModifiedBy"))
            End If
            If Not h_empinsurance.ModifiedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("ModifiedOn = {0}", db.BuildParameterName("ModifiedOn"))
            End If

            ' With no property set there is nothing to assign, so the method returns zero affected
            ' rows without running any command.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Criteria text, when given, replaces the key predicate entirely and is placed into
            ' the SQL verbatim, so it must be a valid WHERE expression over h_EmpInsurance
            ' columns.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  EmpInsuranceId = {0}", db.BuildParameterName("EmpInsuranceId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' Prepending at index 0 turns, for example, Remarks = @Remarks followed by the key
            ' predicate into a complete update h_EmpInsurance set statement.
            sqlCommand.Insert(0, "update h_EmpInsurance set ")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Parameters are added under exactly the same conditions used to build the SET clause,
            ' so each placeholder has one bound parameter; changing one condition without the
            ' other leaves a placeholder unbound or a parameter unused.
            If Not h_empinsurance.EmployeeId Is Nothing Then
                ' Int32.MinValue is a request to write NULL: EmployeeId set to Int32.MinValue
                ' binds DBNull.Value, while 0 is stored as 0.
                If h_empinsurance.EmployeeId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, h_empinsurance.EmployeeId)
                End If
            End If
            ' Strings have no sentinel, so any value that is not Nothing, including an empty
            ' string, is written as given, and this method has no way to set a string column to
            ' NULL.
            If Not h_empinsurance.InsCompName Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InsCompName"), DbType.String, h_empinsurance.InsCompName)
            End If
            If Not h_empinsurance.PolicyName Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PolicyName"), DbType.String, h_empinsurance.PolicyName)
            End If
            If Not h_empinsurance.PolicyNumber Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PolicyNumber"), DbType.String, h_empinsurance.PolicyNumber)
            End If
            If Not h_empinsurance.Duration Is Nothing Then
                If h_empinsurance.Duration.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Duration"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Duration"), DbType.Int32, h_empinsurance.Duration)
                End If
            End If
            If Not h_empinsurance.Unit Is Nothing Then
                If h_empinsurance.Unit.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Unit"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Unit"), DbType.Int32, h_empinsurance.Unit)
                End If
            End If
            If Not h_empinsurance.PremiumAmount Is Nothing Then
                ' Decimal.MinValue plays the same NULL-sentinel role for the two amount columns.
                If h_empinsurance.PremiumAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PremiumAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PremiumAmount"), DbType.Decimal, h_empinsurance.PremiumAmount)
                End If
            End If
            If Not h_empinsurance.InsuredAmount Is Nothing Then
                If h_empinsurance.InsuredAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InsuredAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InsuredAmount"), DbType.Decimal, h_empinsurance.InsuredAmount)
                End If
            End If
            If Not h_empinsurance.Remarks Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, h_empinsurance.Remarks)
            End If
            If Not h_empinsurance.CreatedBy Is Nothing Then
                If h_empinsurance.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, h_empinsurance.CreatedBy)
                End If
            End If
            If Not h_empinsurance.CreatedOn Is Nothing Then
                ' DateTime.MinValue is the sentinel for the date columns, matching how Insert
                ' stores it as NULL.
                If h_empinsurance.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_empinsurance.CreatedOn)
                End If
            End If
            If Not h_empinsurance.ModifiedBy Is Nothing Then
                If h_empinsurance.ModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedBy"), DbType.Int32, h_empinsurance.ModifiedBy)
                End If
            End If
            If Not h_empinsurance.ModifiedOn Is Nothing Then
                If h_empinsurance.ModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedOn"), DbType.DateTime, h_empinsurance.ModifiedOn)
                End If
            End If
            ' The key parameter is bound only when the key predicate was used; custom criteria
            ' leave no EmpInsuranceId placeholder in the text.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EmpInsuranceId"), DbType.Int32, h_empinsurance.EmpInsuranceId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows the statement changed, e.g. 1 for
                    ' a matching key and 0 when no row has that key.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If (dbCommand.Connection Is Nothing = False AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' This method deletes a record from the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Delete(ByVal h_empinsurance As h_EmpInsurance) As Int32

            ' Deletes by the entity's EmpInsuranceId; that is the only property of the entity read
            ' on this path.
            Return Delete(h_empinsurance, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method deletes a record from the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Delete(ByVal h_empinsurance As h_EmpInsurance, ByVal transaction As DbTransaction) As Int32

            Return Delete(h_empinsurance, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method deletes a record from the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Delete(ByVal h_empinsurance As h_EmpInsurance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Return Delete(h_empinsurance, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' This method deletes a record from the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Int32

            ' These overloads pass Nothing for the entity, so the criteria string is what selects
            ' the rows to delete.
            Return Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method deletes a record from the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

            Return Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' This method deletes a record from the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Return Delete(Nothing, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method deletes a record from the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Delete(ByVal h_empinsurance As h_EmpInsurance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            ' The statement always carries a WHERE clause, either the key predicate or the
            ' caller's criteria text.
            sqlCommand.AppendFormat("delete from h_EmpInsurance")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where EmpInsuranceId =  {0}", db.BuildParameterName("EmpInsuranceId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' The entity is read only on the key path, which is why the criteria overloads above
            ' can pass Nothing for it.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EmpInsuranceId"), DbType.Int32, h_empinsurance.EmpInsuranceId)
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
                If transaction Is Nothing Then
                    If (dbCommand.Connection Is Nothing = False AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' This method retrieves records from the h_EmpInsurance table that match the optional criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_EmpInsurance)

            ' select * is used because BuildList reads every column of the table by name.
            Dim sqlCommand As String = "select * from h_EmpInsurance"
            ' Criteria are appended as raw SQL text, e.g. EmployeeId = 7 gives select * from
            ' h_EmpInsurance where EmployeeId = 7; null or empty criteria return the whole table.
            If Not String.IsNullOrEmpty(criteria) Then sqlCommand += " where " + criteria

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing

            Try
                ' Without a transaction, Enterprise Library's ExecuteReader opens a connection
                ' that is released when the reader is closed in the Finally block.
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
                ' BuildList reads the reader to its end before the Finally block runs, so the
                ' returned list is complete and does not depend on the reader staying open.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is still Nothing here only when ExecuteReader itself failed.
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then dataReader.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' This method retrieves all records from the h_EmpInsurance table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of h_EmpInsurance)

            Return Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' This method retrieves records from the h_EmpInsurance table that match the optional criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_EmpInsurance)

            Return Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        ''' This method retrieves a record from the h_EmpInsurance table based on its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal empinsuranceid As Integer, ByVal connectionStringName As String) As h_EmpInsurance

            ' The key is formatted into criteria text, e.g. 42 becomes EmpInsuranceId = 42; since
            ' the argument is an Integer, the text holds only digits and an optional minus sign.
            Dim h_empinsurances As List(Of h_EmpInsurance) = Retrieve(String.Format("EmpInsuranceId = {0}", empinsuranceid), connectionStringName)
            ' No match gives Nothing rather than an exception; if several rows matched, only the
            ' first one read is returned.
            If h_empinsurances.Count = 0 Then
                Return Nothing
            Else
                Return h_empinsurances(0)
            End If

        End Function

        ''' <summary>
        ''' This method retrieves a record from the h_EmpInsurance table based on its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal empinsuranceid As Integer) As h_EmpInsurance

            Return RetrieveByKey(empinsuranceid, String.Empty)

        End Function


#End Region

#Region " Retrieve Data Reader "

        ''' <summary>
        ''' This method builds a generic list of h_EmpInsurance from an IDataReader.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of h_EmpInsurance)

            ' Expects an open reader positioned before the first row; it reads forward to the end,
            ' and closing the reader is left to the caller.
            Dim h_empinsurances As New List(Of h_EmpInsurance)
            Dim h_empinsurance As h_EmpInsurance

            While dataReader.Read()
                h_empinsurance = New h_EmpInsurance
                ' Each column is read by name, so the result set must contain all fourteen
                ' columns; a DBNull skips the assignment and leaves the property as the new object
                ' holds it.
                If Not IsDBNull(dataReader("EmpInsuranceId")) Then h_empinsurance.EmpInsuranceId = CType(dataReader("EmpInsuranceId"), Int32)
                If Not IsDBNull(dataReader("EmployeeId")) Then h_empinsurance.EmployeeId = CType(dataReader("EmployeeId"), Int32)
                If Not IsDBNull(dataReader("InsCompName")) Then h_empinsurance.InsCompName = CType(dataReader("InsCompName"), String)
                If Not IsDBNull(dataReader("PolicyName")) Then h_empinsurance.PolicyName = CType(dataReader("PolicyName"), String)
                If Not IsDBNull(dataReader("PolicyNumber")) Then h_empinsurance.PolicyNumber = CType(dataReader("PolicyNumber"), String)
                If Not IsDBNull(dataReader("Duration")) Then h_empinsurance.Duration = CType(dataReader("Duration"), Int32)
                If Not IsDBNull(dataReader("Unit")) Then h_empinsurance.Unit = CType(dataReader("Unit"), Int32)
                If Not IsDBNull(dataReader("PremiumAmount")) Then h_empinsurance.PremiumAmount = CType(dataReader("PremiumAmount"), Decimal)
                If Not IsDBNull(dataReader("InsuredAmount")) Then h_empinsurance.InsuredAmount = CType(dataReader("InsuredAmount"), Decimal)
                If Not IsDBNull(dataReader("Remarks")) Then h_empinsurance.Remarks = CType(dataReader("Remarks"), String)
                If Not IsDBNull(dataReader("CreatedBy")) Then h_empinsurance.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                If Not IsDBNull(dataReader("CreatedOn")) Then h_empinsurance.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("ModifiedBy")) Then h_empinsurance.ModifiedBy = CType(dataReader("ModifiedBy"), Int32)
                If Not IsDBNull(dataReader("ModifiedOn")) Then h_empinsurance.ModifiedOn = CType(dataReader("ModifiedOn"), DateTime)

                ' A fresh object is created for each row, so entries in the list never share
                ' state.
                h_empinsurances.Add(h_empinsurance)
            End While

            Return h_empinsurances

        End Function

#End Region

#Region " To Generic List "

        ''' <summary>
        ''' This method builds a generic list of h_EmpInsurance from a DataTable.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_EmpInsurance)

            ' An empty table yields Nothing rather than an empty list, so callers must test for
            ' Nothing; ToDataTable does the same for an empty list.
            If dt.Rows.Count = 0 Then Return Nothing

            Dim h_empinsuranceList As New List(Of h_EmpInsurance)
            Dim h_empinsurance As New h_EmpInsurance
            ' The property list is taken once from a throwaway instance and reused for every row,
            ' since each row maps to the same type.
            Dim properties As PropertyInfo() = h_empinsurance.[GetType]().GetProperties()

            For ctr As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(ctr)
                h_empinsurance = New h_EmpInsurance

                ' Every public property of h_EmpInsurance needs a column of the same name in the
                ' table; a missing column makes the DataRow lookup throw.
                For Each info As PropertyInfo In properties
                    ' DBNull becomes Nothing, leaving a nullable property empty; other values are
                    ' assigned as stored, so each column's type must be assignable to its
                    ' property, e.g. an Int32 column to an Integer? property.
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(h_empinsurance, Nothing, Nothing)
                    Else
                        info.SetValue(h_empinsurance, dr(info.Name), Nothing)
                    End If
                Next 'info

                h_empinsuranceList.Add(h_empinsurance)
            Next 'ctr

            h_empinsurance = Nothing
            properties = Nothing

            Return h_empinsuranceList

        End Function

#End Region

#Region " To Data Table "

        ''' <summary>
        ''' This method builds a DataTable from a generic list of h_EmpInsurance.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal h_empinsuranceList As List(Of h_EmpInsurance)) As DataTable

            ' An empty list yields Nothing, mirroring ToListOfObjects.
            If h_empinsuranceList.Count = 0 Then Return Nothing

            ' Columns come from the runtime type of the first item, so every item is expected to
            ' share that type.
            Dim properties As PropertyInfo() = h_empinsuranceList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim dr As DataRow

            For ctr As Integer = 0 To properties.Length - 1
                Dim info As PropertyInfo = properties(ctr)
                ' Nullable property types are unwrapped to their inner type because DataColumn
                ' does not accept Nullable(Of T); a DBNull cell then stands for the empty value.
                If info.PropertyType.IsGenericType Then
                    ' The inner type name is cut out of the type's text, e.g.
                    ' System.Nullable`1[System.Int32] becomes System.Int32, then resolved by
                    ' Type.GetType without throwing on failure and ignoring case.
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
            Next 'ctr

            ' Rows are added in list order, one row per item.
            For ctr As Integer = 0 To h_empinsuranceList.Count - 1
                Dim h_empinsurance As h_EmpInsurance = h_empinsuranceList(ctr)
                dr = dt.NewRow()

                For Each info As PropertyInfo In properties
                    ' Nothing becomes DBNull.Value, the form a DataTable uses for missing values,
                    ' so an unset property produces an empty cell.
                    If info.GetValue(h_empinsurance, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(h_empinsurance, Nothing)
                    End If
                Next 'info

                dt.Rows.Add(dr)
            Next

            dr = Nothing
            properties = Nothing

            Return dt

        End Function

#End Region

    End Class

End Namespace
