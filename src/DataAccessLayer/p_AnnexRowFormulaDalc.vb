Namespace DataAccessLayer
''' <summary>
''' Shared data access methods for the p_AnnexRowFormula table. Each main Insert, Update and Delete
''' method opens an Enterprise Library Database by connection string name, builds parameterized SQL
''' text, and runs it either inside the caller's transaction or on its own connection. The retrieve
''' methods turn result rows into model objects. The two custom methods convert between model lists
''' and DataTables by reflection, so they follow whatever public properties the model class has.
''' </summary>
Public Class p_AnnexRowFormulaDalc

#Region "Insert Overloads"
	''' <summary>
	''' Uses no transaction and the configured default connection string. The literal 0 passed to
	''' the ByRef id parameter is a temporary, so the new key produced by the main Insert is
	''' discarded by this overload and by every other overload that passes 0.
	''' </summary>
	Public Shared Sub Insert(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula)

        Insert(p_annexrowformula, Nothing, String.Empty, 0)

	End Sub

	Public Shared Sub Insert(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal connectionStringName As String)

        Insert(p_annexrowformula, Nothing, connectionStringName, 0)

    End Sub
    ''' <summary>
    ''' Because AnnexRowFormulaId is passed on ByRef to the main Insert, the caller's variable
    ''' receives the identity value of the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByRef AnnexRowFormulaId As Integer)

        Insert(p_annexrowformula, Nothing, String.Empty, AnnexRowFormulaId)

    End Sub
    Public Shared Sub Insert(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal connectionStringName As String, ByRef AnnexRowFormulaId As Integer)

        Insert(p_annexrowformula, Nothing, connectionStringName, AnnexRowFormulaId)

    End Sub
    ''' <summary>
    ''' Runs the insert inside the caller's transaction and returns the new key. The connection is
    ''' left open for the caller to commit or roll back.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal transaction As System.Data.Common.DbTransaction, ByRef AnnexRowFormulaId As Integer)

        Insert(p_annexrowformula, transaction, String.Empty, AnnexRowFormulaId)

    End Sub
    Public Shared Sub Insert(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

        Insert(p_annexrowformula, transaction, connectionStringName, 0)

    End Sub
    Public Shared Sub Insert(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal transaction As System.Data.Common.DbTransaction)

        Insert(p_annexrowformula, transaction, String.Empty, 0)

    End Sub

#End Region

#Region "Main Insert Method"

    ''' <summary>
    ''' Inserts every column except AnnexRowFormulaId, which the database generates, and returns the
    ''' generated key through AnnexRowFormulaId. An empty or Nothing connectionStringName falls back
    ''' to the configured default name. A non-Nothing transaction makes the command join it.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef AnnexRowFormulaId As Integer)

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand
        ' The column list and the placeholder list below must stay in the same order and count,
        ' because values are matched by position in the SQL. Parameters are then bound by name.
        Dim sqlQuery As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim paramValue As Object

        sqlQuery.Append("insert into p_AnnexRowFormula(")
        sqlQuery.Append("[AnnexId], [CoefficientItemId], [ChildAnnexId], [ChildColHeadingId], [ChildSchemeContributorId], [ChildCoefficientItemId], [ConstantValue], [OperatorId], [SeqNo], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, which is @ on SQL Server. Each
        ' name here must match the name used in the AddInParameter call further down.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("AnnexId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CoefficientItemId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChildAnnexId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChildColHeadingId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChildSchemeContributorId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChildCoefficientItemId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ConstantValue"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OperatorId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' Appending this to the same batch makes the command return the identity created by this
        ' insert, in this scope. ExecuteScalar then reads it from the first column of the first
        ' row.
        sqlQuery.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
        ' Every property is nullable. Nothing is sent as DBNull so the column is stored as NULL.
        ' For the non-date columns, any other value, including Integer.MinValue, is written as is.
        If p_annexrowformula.AnnexId IsNot Nothing Then
            paramValue = p_annexrowformula.AnnexId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AnnexId"), DbType.Int32, paramValue)
        If p_annexrowformula.CoefficientItemId IsNot Nothing Then
            paramValue = p_annexrowformula.CoefficientItemId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientItemId"), DbType.Int32, paramValue)
        If p_annexrowformula.ChildAnnexId IsNot Nothing Then
            paramValue = p_annexrowformula.ChildAnnexId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChildAnnexId"), DbType.Int32, paramValue)
        If p_annexrowformula.ChildColHeadingId IsNot Nothing Then
            paramValue = p_annexrowformula.ChildColHeadingId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChildColHeadingId"), DbType.Int32, paramValue)
        If p_annexrowformula.ChildSchemeContributorId IsNot Nothing Then
            paramValue = p_annexrowformula.ChildSchemeContributorId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, paramValue)
        If p_annexrowformula.ChildCoefficientItemId IsNot Nothing Then
            paramValue = p_annexrowformula.ChildCoefficientItemId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChildCoefficientItemId"), DbType.Int32, paramValue)
        If p_annexrowformula.ConstantValue IsNot Nothing Then
            paramValue = p_annexrowformula.ConstantValue
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, paramValue)
        If p_annexrowformula.OperatorId IsNot Nothing Then
            paramValue = p_annexrowformula.OperatorId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OperatorId"), DbType.Int32, paramValue)
        If p_annexrowformula.SeqNo IsNot Nothing Then
            paramValue = p_annexrowformula.SeqNo
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, paramValue)
        If p_annexrowformula.CreatedBy IsNot Nothing Then
            paramValue = p_annexrowformula.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
        ' For dates, DateTime.MinValue is also treated as "no value" and stored as NULL. For
        ' example, a model whose CreatedOn was never set and holds MinValue inserts NULL instead
        ' of that date.
        If p_annexrowformula.CreatedOn IsNot Nothing AndAlso p_annexrowformula.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = p_annexrowformula.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
        If p_annexrowformula.LastModifiedBy IsNot Nothing Then
            paramValue = p_annexrowformula.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
        If p_annexrowformula.LastModifiedOn IsNot Nothing AndAlso p_annexrowformula.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = p_annexrowformula.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try

            If transaction Is Nothing Then
                ' ExecuteScalar returns an Object. Assigning it to the Integer parameter uses
                ' Visual Basic's implicit conversion of the numeric identity value.
                AnnexRowFormulaId = db.ExecuteScalar(dbCommand)
            Else
                AnnexRowFormulaId = db.ExecuteScalar(dbCommand, transaction)
            End If


        Catch ex As Exception
            Throw ex 'as needed
        Finally
            ' With a caller transaction, the connection belongs to that transaction and must stay
            ' open for later commands and the commit. Without one, any connection still attached
            ' to the command is closed if it is open.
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

#Region "Update Overloads"

	''' <summary>
	''' No criteria means the main Update matches the row by the model's AnnexRowFormulaId.
	''' </summary>
	Public Shared Function Update(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula) As Int32

		Return Update(p_annexrowformula, Nothing, Nothing, String.Empty)

    End Function

	Public Shared Function Update(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal transaction As System.Data.Common.DbTransaction) As Int32

		Return Update(p_annexrowformula, Nothing, transaction, String.Empty)

    End Function

	Public Shared Function Update(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32

		Return Update(p_annexrowformula, Nothing, transaction, connectionStringName)

    End Function

	''' <summary>
	''' Criteria is SQL condition text used as the where clause instead of the key. It can therefore
	''' change many rows with the same set of values.
	''' </summary>
	Public Shared Function Update(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal criteria As String) As Int32

		Return Update(p_annexrowformula, criteria, Nothing, String.Empty)

    End Function
	Public Shared Function Update(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal criteria As String, ByVal connectionStringName As String) As Int32

		Return Update(p_annexrowformula, criteria, Nothing, connectionStringName)

    End Function

	Public Shared Function Update(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Int32

		Return Update(p_annexrowformula, criteria, transaction, String.Empty)

    End Function

#End Region


#Region "Main Update Method"

	Public Shared Function Update(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32

		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand

		' The builder starts empty and holds only the comma-separated SET assignments until the
		' update prefix is inserted at the front near the end.
		Dim sqlQuery As Text.StringBuilder = New Text.StringBuilder


        If p_annexrowformula.AnnexId IsNot Nothing Then
            ' A separator is written only when an assignment already exists, so the first
            ' assignment has no leading comma. This check relies on the builder not yet containing
            ' the "update ... set" prefix.
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("AnnexId = {0}", db.BuildParameterName("AnnexId"))

        End If

        If p_annexrowformula.CoefficientItemId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("CoefficientItemId = {0}", db.BuildParameterName("CoefficientItemId"))

        End If

        If p_annexrowformula.ChildAnnexId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("ChildAnnexId = {0}", db.BuildParameterName("ChildAnnexId"))

        End If

        If p_annexrowformula.ChildColHeadingId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("ChildColHeadingId = {0}", db.BuildParameterName("ChildColHeadingId"))

        End If

        If p_annexrowformula.ChildSchemeContributorId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("ChildSchemeContributorId = {0}", db.BuildParameterName("ChildSchemeContributorId"))

        End If

        If p_annexrowformula.ChildCoefficientItemId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("ChildCoefficientItemId = {0}", db.BuildParameterName("ChildCoefficientItemId"))

        End If

        If p_annexrowformula.ConstantValue IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("ConstantValue = {0}", db.BuildParameterName("ConstantValue"))

        End If

        If p_annexrowformula.OperatorId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("OperatorId = {0}", db.BuildParameterName("OperatorId"))

        End If

        If p_annexrowformula.SeqNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))

        End If

        If p_annexrowformula.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        ' Unlike Insert, the SET list here includes dates whenever they are not Nothing. The
        ' MinValue sentinel for dates is then turned into NULL in the parameter binding below.
        If p_annexrowformula.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If p_annexrowformula.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If p_annexrowformula.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        ' When every property is Nothing there is nothing to set, so the method returns 0 without
        ' contacting the database. A result of 0 can therefore mean either "nothing to update" or
        ' "no row matched".
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' Criteria text is appended exactly as given after "where". It must be a complete
        ' condition written with the table's column names. The key parameter is only added when
        ' criteria is empty, which keeps the placeholders and parameters in step.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  AnnexRowFormulaId = {0}", db.BuildParameterName("AnnexRowFormulaId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix goes in only now, after the emptiness checks on the SET list are finished.
        sqlQuery.Insert(0, "update p_AnnexRowFormula set ")

        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

        ' Each parameter is added under the same condition as its SET assignment above. Every
        ' placeholder in the text therefore has exactly one parameter. A new column must be added
        ' in both places.
        If p_annexrowformula.AnnexId IsNot Nothing Then
            ' Integer.MinValue is the sentinel for "store NULL". Any other value is written as
            ' given.
            If p_annexrowformula.AnnexId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AnnexId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AnnexId"), DbType.Int32, p_annexrowformula.AnnexId)

            End If
        End If

        If p_annexrowformula.CoefficientItemId IsNot Nothing Then
            If p_annexrowformula.CoefficientItemId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientItemId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientItemId"), DbType.Int32, p_annexrowformula.CoefficientItemId)

            End If
        End If

        If p_annexrowformula.ChildAnnexId IsNot Nothing Then
            If p_annexrowformula.ChildAnnexId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChildAnnexId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChildAnnexId"), DbType.Int32, p_annexrowformula.ChildAnnexId)

            End If
        End If

        If p_annexrowformula.ChildColHeadingId IsNot Nothing Then
            If p_annexrowformula.ChildColHeadingId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChildColHeadingId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChildColHeadingId"), DbType.Int32, p_annexrowformula.ChildColHeadingId)

            End If
        End If

        If p_annexrowformula.ChildSchemeContributorId IsNot Nothing Then
            If p_annexrowformula.ChildSchemeContributorId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, p_annexrowformula.ChildSchemeContributorId)

            End If
        End If

        If p_annexrowformula.ChildCoefficientItemId IsNot Nothing Then
            If p_annexrowformula.ChildCoefficientItemId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChildCoefficientItemId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChildCoefficientItemId"), DbType.Int32, p_annexrowformula.ChildCoefficientItemId)

            End If
        End If

        If p_annexrowformula.ConstantValue IsNot Nothing Then
            ' Decimal.MinValue plays the same "store NULL" role for ConstantValue.
            If p_annexrowformula.ConstantValue.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ConstantValue"), DbType.Decimal, p_annexrowformula.ConstantValue)

            End If
        End If

        If p_annexrowformula.OperatorId IsNot Nothing Then
            If p_annexrowformula.OperatorId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OperatorId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OperatorId"), DbType.Int32, p_annexrowformula.OperatorId)

            End If
        End If

        If p_annexrowformula.SeqNo IsNot Nothing Then
            If p_annexrowformula.SeqNo.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_annexrowformula.SeqNo)

            End If
        End If

        If p_annexrowformula.CreatedBy IsNot Nothing Then
            If p_annexrowformula.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_annexrowformula.CreatedBy)

            End If
        End If

        If p_annexrowformula.CreatedOn IsNot Nothing Then
            ' Date.MinValue is the NULL sentinel for the date columns.
            If p_annexrowformula.CreatedOn.Value = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_annexrowformula.CreatedOn)

            End If
        End If

        If p_annexrowformula.LastModifiedBy IsNot Nothing Then
            If p_annexrowformula.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_annexrowformula.LastModifiedBy)

            End If
        End If

        If p_annexrowformula.LastModifiedOn IsNot Nothing Then
            If p_annexrowformula.LastModifiedOn.Value = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_annexrowformula.LastModifiedOn)

            End If
        End If

        ' Mirrors the where clause choice above. The key is bound only when the default key match
        ' is used.
        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("AnnexRowFormulaId"), DbType.Int32, p_annexrowformula.AnnexRowFormulaId)

        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows affected, which becomes the method's
                ' result.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex 'as needed
        Finally
            ' Same connection rule as in Insert. A caller's transaction keeps its connection open;
            ' otherwise an open connection attached to the command is closed.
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

#Region "DeleteOverloads"

	''' <summary>
	''' Deletes the single row whose key equals the model's AnnexRowFormulaId.
	''' </summary>
	Public Shared Function Delete(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula) As Int32

		Return Delete(p_annexrowformula, Nothing, Nothing, String.Empty)

    End Function

	Public Shared Function Delete(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal transaction As System.Data.Common.DbTransaction) As Int32

		Return Delete(p_annexrowformula, Nothing, transaction, String.Empty)

    End Function

	Public Shared Function Delete(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32

		Return Delete(p_annexrowformula, Nothing, transaction, connectionStringName)

    End Function

	''' <summary>
	''' Deletes every row matching the criteria. The model is passed as Nothing, so criteria must be
	''' non-empty here; the main Delete reads the model's key only when criteria is empty.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Int32

		Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

		Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Int32

		Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

#End Region

#Region "Main Delete Method"

	''' <summary>
	''' With empty criteria, deletes by the model's AnnexRowFormulaId and ignores nothing else. With
	''' criteria, deletes all rows matching that raw condition and never reads the model. Returns
	''' the number of rows deleted.
	''' </summary>
	Public Shared Function Delete(ByVal p_annexrowformula As Pelravia.Bank.Model.p_AnnexRowFormula, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32

		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand
		Dim sqlQuery As System.Text.StringBuilder = New Text.StringBuilder

		sqlQuery.AppendFormat("delete from p_AnnexRowFormula")
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where AnnexRowFormulaId =  {0}", db.BuildParameterName("AnnexRowFormulaId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
		' The key parameter exists only for the key-based where clause. A criteria string carries
		' its own condition text and binds no parameters.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("AnnexRowFormulaId"), DbType.Int32, p_annexrowformula.AnnexRowFormulaId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If

		Catch ex As Exception
			Throw ex 'Handled by the Framework.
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

#End Region

#Region "Retrieve Methods"

	''' <summary>
	''' Returns every row of the table as model objects, or only the rows matching the raw criteria
	''' condition when one is given. An empty or Nothing criteria returns the whole table, and no
	''' match gives an empty list.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_AnnexRowFormula)

		Dim sqlQuery As String = "select * from p_AnnexRowFormula"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery &= " where " & criteria
		End If

		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As System.Data.Common.DbDataReader = Nothing

		Try
			dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
			' BuildList reads the whole result into memory before the Finally block closes the
			' reader, so the returned list no longer depends on the reader.
			Return BuildList(dataReader)

		Catch ex As Exception
			Throw ex 'as needed
		Finally
			' The reader stays Nothing if ExecuteReader itself failed, so it is only closed when
			' it was actually opened and is still open.
			If dataReader IsNot Nothing Then
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If
		End Try

	End Function

	Public Shared Function Retrieve() As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_AnnexRowFormula)

		Return Retrieve(String.Empty, String.Empty)

	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_AnnexRowFormula)

		Return Retrieve(criteria, String.Empty)

	End Function

	''' <summary>
	''' The integer key is formatted straight into the criteria text. Since the key is at most one
	''' row, the first list item is returned, or Nothing when no row has that key.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal annexrowformulaid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.p_AnnexRowFormula

		Dim objList As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_AnnexRowFormula) = Retrieve(String.Format("AnnexRowFormulaId = {0}", annexrowformulaid), connectionStringName)
		If objList.Count = 0 Then
			Return Nothing
		End If
		Return objList(0)

	End Function

	Public Shared Function RetrieveByKey(ByVal annexrowformulaid As Integer) As Pelravia.Bank.Model.p_AnnexRowFormula

		Return RetrieveByKey(annexrowformulaid, String.Empty)

	End Function

#End Region

#Region "BuildList and BuildObject Methods"

	''' <summary>
	''' Creates one model object per row, reading columns by name. The result set must contain every
	''' listed column, because reading a missing name throws. A column that is DBNull is skipped, so
	''' that property keeps the value a new model object starts with.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of Pelravia.Bank.Model.p_AnnexRowFormula)

		Dim objList As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_AnnexRowFormula) = New System.Collections.Generic.List(Of Pelravia.Bank.Model.p_AnnexRowFormula)

		While dataReader.Read()

			Dim obj As Pelravia.Bank.Model.p_AnnexRowFormula = New Pelravia.Bank.Model.p_AnnexRowFormula

			If Not IsDBNull(dataReader("AnnexRowFormulaId")) Then
				' The reader returns Object values. Each assignment relies on Visual Basic's
				' implicit conversion to the property's type.
				obj.AnnexRowFormulaId = dataReader("AnnexRowFormulaId")
			End If

			If Not IsDBNull(dataReader("AnnexId")) Then
				obj.AnnexId = dataReader("AnnexId")
			End If
			If Not IsDBNull(dataReader("CoefficientItemId")) Then
				obj.CoefficientItemId = dataReader("CoefficientItemId")
			End If
			If Not IsDBNull(dataReader("ChildAnnexId")) Then
				obj.ChildAnnexId = dataReader("ChildAnnexId")
			End If
			If Not IsDBNull(dataReader("ChildColHeadingId")) Then
				obj.ChildColHeadingId = dataReader("ChildColHeadingId")
			End If
			If Not IsDBNull(dataReader("ChildSchemeContributorId")) Then
				obj.ChildSchemeContributorId = dataReader("ChildSchemeContributorId")
			End If
			If Not IsDBNull(dataReader("ChildCoefficientItemId")) Then
				obj.ChildCoefficientItemId = dataReader("ChildCoefficientItemId")
			End If
			If Not IsDBNull(dataReader("ConstantValue")) Then
				obj.ConstantValue = dataReader("ConstantValue")
			End If
			If Not IsDBNull(dataReader("OperatorId")) Then
				obj.OperatorId = dataReader("OperatorId")
			End If
			If Not IsDBNull(dataReader("SeqNo")) Then
				obj.SeqNo = dataReader("SeqNo")
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				obj.CreatedBy = dataReader("CreatedBy")
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				obj.CreatedOn = dataReader("CreatedOn")
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				obj.LastModifiedBy = dataReader("LastModifiedBy")
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				obj.LastModifiedOn = dataReader("LastModifiedOn")
			End If

			objList.Add(obj)
		End While

		Return objList

	End Function

#End Region

#Region "Custom Methods"

	''' <summary>
	''' Maps each DataTable row to a model object by reflection. Every public property is set from
	''' the column with the same name, so the table needs a column for each property or the row
	''' lookup throws. DBNull becomes Nothing. An empty table returns Nothing, not an empty list.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.p_AnnexRowFormula)
		If dt.Rows.Count = 0 Then Return Nothing
		Dim objList As List(Of Pelravia.Bank.Model.p_AnnexRowFormula) = New List(Of Pelravia.Bank.Model.p_AnnexRowFormula)
		Dim dr As DataRow

		Dim i As Int32
		' This first instance is only used to get the property array once. A fresh object is
		' created for each row inside the loop.
		Dim iObj As Pelravia.Bank.Model.p_AnnexRowFormula = New Pelravia.Bank.Model.p_AnnexRowFormula
		Dim iPropArr() As System.Reflection.PropertyInfo = iObj.GetType.GetProperties

		For i = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)
			iObj = New Pelravia.Bank.Model.p_AnnexRowFormula
			For Each property_Info As System.Reflection.PropertyInfo In iPropArr
				If dr(property_Info.Name) Is System.DBNull.Value Then
					property_Info.SetValue(iObj, Nothing, Nothing)
				Else
					property_Info.SetValue(iObj, dr(property_Info.Name), Nothing)
				End If
			Next

			objList.Add(iObj)
		Next

		iObj = Nothing
		iPropArr = Nothing

		Return objList

	End Function

	''' <summary>
	''' Builds a DataTable with one column per public property of the first item's runtime type,
	''' then adds one row per list item. An empty list returns Nothing, not an empty table.
	''' </summary>
	Public Shared Function ToDataTable(ByVal p_annexrowformulaList As List(Of Pelravia.Bank.Model.p_AnnexRowFormula)) As DataTable

		If p_annexrowformulaList.Count = 0 Then Return Nothing

		Dim iPropArr() As System.Reflection.PropertyInfo = p_annexrowformulaList.Item(0).GetType.GetProperties

		Dim dt As New DataTable
		Dim dr As DataRow
		Dim i As Int32 = 0

		While i < iPropArr.Length
			Dim iProp As System.Reflection.PropertyInfo = iPropArr(i)

			' DataColumn cannot take a Nullable type, so for generic property types the inner type
			' is recovered from the type's name text. For example,
			' "System.Nullable`1[System.Int32]" is cut at "[" and its brackets are removed,
			' leaving "System.Int32". Type.GetType is then called case-insensitively and without
			' throwing.
			If iProp.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(iProp.Name, Type.GetType(iProp.PropertyType.ToString.Substring(iProp.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(iProp.Name, iProp.PropertyType))
			End If

			i += 1
		End While

		i = 0

		While i < p_annexrowformulaList.Count
			Dim model As Pelravia.Bank.Model.p_AnnexRowFormula = p_annexrowformulaList.Item(i)

			dr = dt.NewRow

			For Each property_info As System.Reflection.PropertyInfo In iPropArr

				' Properties that are Nothing are written as DBNull, because a DataRow cell holds
				' DBNull rather than Nothing for a missing value.
				If property_info.GetValue(model, Nothing) Is Nothing Then

					dr(property_info.Name) = DBNull.Value
				Else

					dr(property_info.Name) = property_info.GetValue(model, Nothing)
				End If
			Next

			dt.Rows.Add(dr)

			i += 1
		End While

		dr = Nothing
		iPropArr = Nothing
		Return dt
    End Function

#End Region

End Class
End Namespace
