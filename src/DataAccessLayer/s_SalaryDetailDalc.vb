Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Static data-access helpers for the s_SalaryDetail table: insert, update, delete and select
''' through Enterprise Library Database objects, plus reflection-based conversion between model
''' lists and DataTables.
''' </summary>
Public Class s_SalaryDetailDalc

    #Region "INSERT"
	''' <summary>
	''' Each short Insert overload forwards to the full overload at the bottom of this region,
	''' filling the omitted arguments: Nothing for the transaction, String.Empty for the configured
	''' default connection, and a literal 0 when no identity variable is supplied.
	''' </summary>
	Public Shared Sub Insert(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail)
		Insert(s_salarydetail,Nothing, String.Empty, 0)
    End Sub
   
	Public Shared Sub Insert(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail,  connectionStringName  As String )
		Insert(s_salarydetail,Nothing, connectionStringName, 0)
    End Sub

	''' <summary>
	''' Because SalaryDetailId is passed ByRef down the chain, the caller's variable receives the
	''' identity value that the full overload reads back after the insert.
	''' </summary>
	Public Shared Sub Insert(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail, ByRef SalaryDetailId As Integer )
		Insert(s_salarydetail,Nothing, String.Empty, SalaryDetailId)
    End Sub
   
	Public Shared Sub Insert(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail,  connectionStringName As String , ByRef SalaryDetailId As Integer )
		Insert(s_salarydetail,Nothing, connectionStringName, SalaryDetailId)
    End Sub

	''' <summary>
	''' With a transaction the connection string name is String.Empty, but the command still runs on
	''' the transaction's own connection, so the Database created for the default name is only used
	''' to build the SQL and parameters.
	''' </summary>
	Public Shared Sub Insert(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail,  transaction As System.Data.Common.DbTransaction , ByRef SalaryDetailId As Integer )
		Insert(s_salarydetail,transaction, String.Empty, SalaryDetailId)
    End Sub
   
	Public Shared Sub Insert(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail,  transaction As System.Data.Common.DbTransaction , connectionStringName As String )
		Insert(s_salarydetail, transaction, connectionStringName, 0)
    End Sub

	Public Shared Sub Insert(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail,  transaction As System.Data.Common.DbTransaction )
		Insert(s_salarydetail, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Builds a parameterised INSERT for all eleven data columns and leaves out SalaryDetailId,
    ''' whose value is read back from the database. Null model values and DateTime.MinValue dates
    ''' become DBNull. When a transaction is given, the command runs inside it and the connection is
    ''' left open for the caller.
    ''' </summary>
    Public Shared Sub Insert(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef SalaryDetailId As Integer)
        Dim db As Database
        ' Empty or Nothing means the connection string named in
        ' ConfigManager.ConnectionStringName; any other value must name a configured connection
        ' string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim SqlStringBuilder As New StringBuilder
        SqlStringBuilder.Append("insert into s_SalaryDetail(")
		' The column list and the VALUES list below must stay in the same order and have the same
		' count; adding a column means adding it here, to the VALUES list and to the parameter
		' block.
		SqlStringBuilder.Append("[SalaryId], [AllowanceDeductionID], [AllowanceDeductionamount], [LoanConfigurationId], [TaxAmount], [OtherReliefTaxamt], [CoopertiveconfigurationID], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        SqlStringBuilder.Append(") values( ")
        ' BuildParameterName adds the provider's parameter marker to the bare name, and the same
        ' call is repeated when each parameter is added so that the placeholder and the parameter
        ' name match.
        SqlStringBuilder.AppendFormat("{0}", db.BuildParameterName("SalaryId"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("AllowanceDeductionID"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("AllowanceDeductionamount"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("LoanConfigurationId"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("TaxAmount"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("OtherReliefTaxamt"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("CoopertiveconfigurationID"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
		SqlStringBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        SqlStringBuilder.Append(")")
		' The identity query runs in the same batch, so ExecuteScalar returns the key generated by
		' this insert; scope_identity yields a decimal, which CInt converts to the Integer key.
		SqlStringBuilder.Append(" select scope_identity()")        
		Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(SqlStringBuilder.ToString())
		
		' tmpVal is reused for every column. Each If/Else below overwrites it before the matching
		' AddInParameter, so no value carries over from one column to the next.
		Dim tmpVal As Object = Nothing
		If s_salarydetail.SalaryId IsNot Nothing Then
			tmpVal = s_salarydetail.SalaryId
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("SalaryId"), DbType.Int32, tmpVal)

		
		If s_salarydetail.AllowanceDeductionID IsNot Nothing Then
			tmpVal = s_salarydetail.AllowanceDeductionID
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, tmpVal)

		
		If s_salarydetail.AllowanceDeductionamount IsNot Nothing Then
			tmpVal = s_salarydetail.AllowanceDeductionamount
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionamount"), DbType.Decimal, tmpVal)

		
		If s_salarydetail.LoanConfigurationId IsNot Nothing Then
			tmpVal = s_salarydetail.LoanConfigurationId
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LoanConfigurationId"), DbType.Int32, tmpVal)

		
		If s_salarydetail.TaxAmount IsNot Nothing Then
			tmpVal = s_salarydetail.TaxAmount
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TaxAmount"), DbType.Decimal, tmpVal)

		
		If s_salarydetail.OtherReliefTaxamt IsNot Nothing Then
			tmpVal = s_salarydetail.OtherReliefTaxamt
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("OtherReliefTaxamt"), DbType.Decimal, tmpVal)

		
		If s_salarydetail.CoopertiveconfigurationID IsNot Nothing Then
			tmpVal = s_salarydetail.CoopertiveconfigurationID
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CoopertiveconfigurationID"), DbType.Int32, tmpVal)

		
		If s_salarydetail.CreatedBy IsNot Nothing Then
			tmpVal = s_salarydetail.CreatedBy
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpVal)

		
		' Dates get an extra check: a CreatedOn holding DateTime.MinValue is sent as NULL rather
		' than as that sentinel value, the same as an unset date.
		If s_salarydetail.CreatedOn IsNot Nothing AndAlso s_salarydetail.CreatedOn.Value <> DateTime.MinValue Then
			tmpVal = s_salarydetail.CreatedOn
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpVal)

		
		If s_salarydetail.LastModifyBy IsNot Nothing Then
			tmpVal = s_salarydetail.LastModifyBy
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, tmpVal)

		
		If s_salarydetail.LastModifiedOn IsNot Nothing AndAlso s_salarydetail.LastModifiedOn.Value <> DateTime.MinValue Then
			tmpVal = s_salarydetail.LastModifiedOn
		Else
			tmpVal = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpVal)

        ' The insert and the identity read share one round trip; SalaryDetailId is assigned only
        ' if ExecuteScalar succeeds, so on an exception the caller's variable keeps its earlier
        ' value.
        Try
            If transaction Is Nothing Then

                SalaryDetailId = CInt(db.ExecuteScalar(dbCommand))

            Else

                SalaryDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))

            End If

        Catch ex As Exception

            Throw ex

        Finally
            ' Connection cleanup runs only without a transaction. A connection that belongs to a
            ' caller's transaction must stay open until that caller commits or rolls back.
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

#Region "Update"

	''' <summary>
	''' The Update overloads forward to the full overload with Nothing criteria, which means the row
	''' is matched by the entity's SalaryDetailId.
	''' </summary>
	Public Shared Function Update(s_salarydetail as  Pelravia.Bank.Model.s_SalaryDetail ) As Integer
		Return Update(s_salarydetail, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(s_salarydetail, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail, ByVal transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
        Return Update(s_salarydetail, Nothing, transaction, connectionStringName)
    End Function
	
	''' <summary>
	''' Overloads that take criteria replace the key match with the caller's WHERE text, so one call
	''' can change many rows; the return value is the affected-row count reported by
	''' ExecuteNonQuery.
	''' </summary>
	Public Shared Function Update(s_salarydetail as Pelravia.Bank.Model.s_SalaryDetail, criteria as String ) As Integer
		Return Update(s_salarydetail, criteria, Nothing, String.Empty)
    End Function

	Public Shared Function Update(s_salarydetail as Pelravia.Bank.Model.s_SalaryDetail, criteria As String, connectionStringName As String) As Integer
	 	Return Update(s_salarydetail, criteria, Nothing, connectionStringName)
    End Function
    
    Public Shared Function Update(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail, criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Return Update(s_salarydetail, criteria, transaction, String.Empty)
    End Function

	''' <summary>
	''' Writes only the properties that are not Nothing, which gives a partial update. To set a
	''' column to NULL, a caller assigns the type's MinValue sentinel, and the parameter block
	''' converts it to DBNull. If no property is set, no SQL runs and 0 is returned.
	''' </summary>
	Public Shared Function Update(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail, criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim SqlStringBuilder As New StringBuilder
        ' A comma is added only when the builder already holds an assignment. For example, if only
        ' TaxAmount and LastModifyBy are set, the text becomes "TaxAmount = p1, LastModifyBy =
        ' p2", with no leading or trailing comma.
        If s_salarydetail.SalaryId IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("SalaryId = {0}", db.BuildParameterName("SalaryId"))
        End If

		If s_salarydetail.AllowanceDeductionID IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("AllowanceDeductionID = {0}", db.BuildParameterName("AllowanceDeductionID"))
        End If

		If s_salarydetail.AllowanceDeductionamount IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("AllowanceDeductionamount = {0}", db.BuildParameterName("AllowanceDeductionamount"))
        End If

		If s_salarydetail.LoanConfigurationId IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("LoanConfigurationId = {0}", db.BuildParameterName("LoanConfigurationId"))
        End If

		If s_salarydetail.TaxAmount IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("TaxAmount = {0}", db.BuildParameterName("TaxAmount"))
        End If

		If s_salarydetail.OtherReliefTaxamt IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("OtherReliefTaxamt = {0}", db.BuildParameterName("OtherReliefTaxamt"))
        End If

		If s_salarydetail.CoopertiveconfigurationID IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("CoopertiveconfigurationID = {0}", db.BuildParameterName("CoopertiveconfigurationID"))
        End If

		If s_salarydetail.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

		If s_salarydetail.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

		If s_salarydetail.LastModifyBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If

		If s_salarydetail.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(SqlStringBuilder.ToString()) Then
                SqlStringBuilder.Append(", ")
            End If
            SqlStringBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' An empty builder means every property was Nothing, so there is nothing to SET. Returning
        ' 0 here avoids running an UPDATE with no assignments.
        If SqlStringBuilder.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the row is matched by the entity's SalaryDetailId. Criteria text, when
        ' present, is appended exactly as given and must be a complete SQL condition without the
        ' word WHERE.
        If String.IsNullOrEmpty(criteria) Then

            SqlStringBuilder.AppendFormat("  where  SalaryDetailId = {0}", db.BuildParameterName("SalaryDetailId"))
        Else
            SqlStringBuilder.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE prefix is inserted only after the assignments and WHERE are built, because
        ' the comma logic above depends on the builder holding nothing but assignments.
        SqlStringBuilder.Insert(0, "update s_SalaryDetail set ")

        Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(SqlStringBuilder.ToString())
        ' The parameters are added under the same property-not-Nothing tests used to build the SET
        ' list, so every placeholder in the SQL has exactly one matching parameter.
        If s_salarydetail.SalaryId IsNot Nothing Then
            ' Integer.MinValue is the sentinel for "store NULL". For example, SalaryId =
            ' Integer.MinValue writes NULL to the column, while SalaryId = 7 writes 7.
            If s_salarydetail.SalaryId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SalaryId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SalaryId"), DbType.Int32, s_salarydetail.SalaryId)
            End If
        End If

		If s_salarydetail.AllowanceDeductionID IsNot Nothing Then
            If s_salarydetail.AllowanceDeductionID = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, s_salarydetail.AllowanceDeductionID)
            End If
        End If

		If s_salarydetail.AllowanceDeductionamount IsNot Nothing Then
            If s_salarydetail.AllowanceDeductionamount = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionamount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionamount"), DbType.Decimal, s_salarydetail.AllowanceDeductionamount)
            End If
        End If

		If s_salarydetail.LoanConfigurationId IsNot Nothing Then
            If s_salarydetail.LoanConfigurationId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanConfigurationId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanConfigurationId"), DbType.Int32, s_salarydetail.LoanConfigurationId)
            End If
        End If

		If s_salarydetail.TaxAmount IsNot Nothing Then
            If s_salarydetail.TaxAmount = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TaxAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TaxAmount"), DbType.Decimal, s_salarydetail.TaxAmount)
            End If
        End If

		If s_salarydetail.OtherReliefTaxamt IsNot Nothing Then
            If s_salarydetail.OtherReliefTaxamt = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OtherReliefTaxamt"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OtherReliefTaxamt"), DbType.Decimal, s_salarydetail.OtherReliefTaxamt)
            End If
        End If

		If s_salarydetail.CoopertiveconfigurationID IsNot Nothing Then
            If s_salarydetail.CoopertiveconfigurationID = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CoopertiveconfigurationID"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CoopertiveconfigurationID"), DbType.Int32, s_salarydetail.CoopertiveconfigurationID)
            End If
        End If

		If s_salarydetail.CreatedBy IsNot Nothing Then
            If s_salarydetail.CreatedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, s_salarydetail.CreatedBy)
            End If
        End If

		If s_salarydetail.CreatedOn IsNot Nothing Then
            ' Unlike Insert, which sends MinValue dates as NULL while building each parameter,
            ' Update tests the sentinel here, after the column has already been added to the SET
            ' list, so the column is still assigned and receives NULL.
            If s_salarydetail.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_salarydetail.CreatedOn)
            End If
        End If

		If s_salarydetail.LastModifyBy IsNot Nothing Then
            If s_salarydetail.LastModifyBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_salarydetail.LastModifyBy)
            End If
        End If

		If s_salarydetail.LastModifiedOn IsNot Nothing Then
            If s_salarydetail.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_salarydetail.LastModifiedOn)
            End If
        End If

        ' The key parameter is added only on the key-matching path, matching the placeholder
        ' appended earlier. On the criteria path the SQL has no such placeholder.
        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("SalaryDetailId"), DbType.Int32, s_salarydetail.SalaryDetailId)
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
            ' As in Insert, the command's connection is closed only when no caller transaction
            ' owns it.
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

#Region "DELETE"
	
    ''' <summary>
    ''' Entity-based Delete overloads remove the single row whose SalaryDetailId matches the entity;
    ''' the criteria-based overloads below pass Nothing for the entity.
    ''' </summary>
    Public Shared Function Delete(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail) As Integer
		Return Delete(s_salarydetail, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Return Delete(s_salarydetail, Nothing, transaction, String.Empty)
    End Function


    Public Shared Function Delete(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail, ByVal transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
		Return Delete(s_salarydetail, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria is used as the WHERE condition as given. The entity is Nothing on this path and
    ''' is never read, because the key parameter is added only when the criteria is empty.
    ''' </summary>
    Public Shared Function Delete(criteria As String) As Integer
		Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    
	Public Shared Function Delete(criteria As String,  connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

	 ''' <summary>
	 ''' Deletes by key when the criteria is empty, which requires a non-Nothing entity, or by the
	 ''' caller's condition otherwise, and returns the number of rows removed.
	 ''' </summary>
	 Public Shared Function Delete(s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail, criteria As String,  transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim SqlStringBuilder As New StringBuilder
        SqlStringBuilder.AppendFormat("delete from s_SalaryDetail")
        ' Every generated statement has a WHERE clause. An empty criteria falls back to the key
        ' match, so the table is never deleted in full by this path.
        If String.IsNullOrEmpty(criteria) Then
            SqlStringBuilder.AppendFormat(" where SalaryDetailId =  {0}", db.BuildParameterName("SalaryDetailId"))
        Else
            SqlStringBuilder.AppendFormat(" where {0}", criteria)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(SqlStringBuilder.ToString())

        ' This test must match the one that chose the WHERE form above, so that the key
        ' placeholder and its parameter are always added together.
        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(dbCommand, db.BuildParameterName("SalaryDetailId"), DbType.Int32, s_salarydetail.SalaryDetailId)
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
            ' The connection is closed only when no caller transaction owns it.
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

#Region "Retrieve Functions"

    ''' <summary>
    ''' Selects every column, filtered by the caller's raw WHERE condition when one is given, and
    ''' materialises all rows through BuildList. An empty criteria returns the whole table.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String,  connectionStringName As String) As List(Of Pelravia.Bank.Model.s_SalaryDetail)

        Dim SqlString As String = "select * from s_SalaryDetail"
        ' The criteria is concatenated as plain text. For example, "SalaryId = 3" produces "select
        ' * from s_SalaryDetail where SalaryId = 3".
        If (Not String.IsNullOrEmpty(criteria)) Then
            SqlString += " where " + criteria
        End If
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dbDataReader As System.Data.Common.DbDataReader = Nothing

        Try
            ' The reader is fully consumed by BuildList before this method returns, so the Finally
            ' block can close it safely.
            dbDataReader = CType(db.ExecuteReader(CommandType.Text, SqlString), System.Data.Common.DbDataReader)

            Return BuildList(dbDataReader)

        Catch ex As Exception

            Throw ex

        Finally
			' The reader is closed on both success and failure. BuildList has already copied every
			' row into model objects, so the returned list does not depend on the open reader.
			If dbDataReader IsNot Nothing Then
				If Not dbDataReader.IsClosed Then
					dbDataReader.Close()
				End If
			End If
		End Try
	End Function

    ''' <summary>
    ''' Passing two empty strings selects every row through the default configured connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.s_SalaryDetail)
		Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.s_SalaryDetail)
		Return Retrieve(criteria, String.Empty)
    End Function

	''' <summary>
	''' Finds a single row by primary key and returns Nothing when no row matches.
	''' </summary>
	Public Shared Function RetrieveByKey(salarydetailid As Integer,  connectionStringName As String) As Pelravia.Bank.Model.s_SalaryDetail

        ' The integer key is formatted straight into the criteria. For example, 42 becomes
        ' "SalaryDetailId = 42", and Retrieve adds the WHERE.
        Dim values As List(Of Pelravia.Bank.Model.s_SalaryDetail) = Retrieve(String.Format("SalaryDetailId = {0}", salarydetailid), connectionStringName)
      
       	' SalaryDetailId is the key, so at most one row is expected; if several came back, only
       	' the first would be returned.
       	If values.Count = 0 Then
            Return Nothing
        Else
            Return values(0)
        End If

    End Function

    Public Shared Function RetrieveByKey(salarydetailid As Integer) As Pelravia.Bank.Model.s_SalaryDetail
		Return RetrieveByKey(salarydetailid,String.Empty)
    End Function

    ''' <summary>
    ''' Copies each reader row into a new model object. The reader must expose all twelve named
    ''' columns, which the select * in Retrieve supplies.
    ''' </summary>
    Private Shared Function BuildList(dataReader As System.Data.Common.DbDataReader) As List(Of Pelravia.Bank.Model.s_SalaryDetail)

        Dim values As New List(Of Pelravia.Bank.Model.s_SalaryDetail)
        Dim s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail

        ' Read advances one row per pass and returns False after the last row, so an empty result
        ' gives an empty list, not Nothing.
        While dataReader.Read()
            s_salarydetail = New Pelravia.Bank.Model.s_SalaryDetail()

            ' A NULL column is skipped, leaving that property at whatever value the model's
            ' constructor gives it. A non-NULL value is converted with CInt, CDec or CDate to the
            ' property's type.
            If Not IsDBNull(dataReader("SalaryDetailId")) Then
                s_salarydetail.SalaryDetailId = CInt(dataReader("SalaryDetailId"))
            End If

            If Not IsDBNull(dataReader("SalaryId")) Then
                s_salarydetail.SalaryId = CInt(dataReader("SalaryId"))
            End If

            If Not IsDBNull(dataReader("AllowanceDeductionID")) Then
                s_salarydetail.AllowanceDeductionID = CInt(dataReader("AllowanceDeductionID"))
            End If

            If Not IsDBNull(dataReader("AllowanceDeductionamount")) Then
                s_salarydetail.AllowanceDeductionamount = CDec(dataReader("AllowanceDeductionamount"))
            End If

            If Not IsDBNull(dataReader("LoanConfigurationId")) Then
                s_salarydetail.LoanConfigurationId = CInt(dataReader("LoanConfigurationId"))
            End If

            If Not IsDBNull(dataReader("TaxAmount")) Then
                s_salarydetail.TaxAmount = CDec(dataReader("TaxAmount"))
            End If

            If Not IsDBNull(dataReader("OtherReliefTaxamt")) Then
                s_salarydetail.OtherReliefTaxamt = CDec(dataReader("OtherReliefTaxamt"))
            End If

            If Not IsDBNull(dataReader("CoopertiveconfigurationID")) Then
                s_salarydetail.CoopertiveconfigurationID = CInt(dataReader("CoopertiveconfigurationID"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                s_salarydetail.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                s_salarydetail.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifyBy")) Then
                s_salarydetail.LastModifyBy = CInt(dataReader("LastModifyBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                s_salarydetail.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            ' A new object is created on each pass, so every list entry is a distinct instance.
            values.Add(s_salarydetail)

        End While
        Return values

    End Function
#End Region

    #Region "Other Functions"

    ''' <summary>
    ''' Maps each DataTable row to a model object by matching every public property name of
    ''' s_SalaryDetail to a column of the same name. It returns Nothing, not an empty list, for a
    ''' table with no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As System.Data.DataTable) As List(Of Pelravia.Bank.Model.s_SalaryDetail)

        Dim dRow As System.Data.DataRow
        Dim RecordCount As Integer
        RecordCount = 0
        Dim retList As List(Of Pelravia.Bank.Model.s_SalaryDetail)
        Dim s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail
        Dim propertyInfo() As System.Reflection.PropertyInfo

        ' Callers must check for Nothing: a table with no rows yields Nothing rather than an empty
        ' list.
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            retList = New List(Of Pelravia.Bank.Model.s_SalaryDetail)
            s_salarydetail = New Model.s_SalaryDetail()
            ' The property list is read once from a throwaway instance and reused for every row.
            ' The table must have a column for each of these properties, or the row indexer raises
            ' an error.
            propertyInfo = s_salarydetail.[GetType]().GetProperties()
            While RecordCount < dt.Rows.Count
                dRow = dt.Rows(RecordCount)
                s_salarydetail = New Model.s_SalaryDetail()
                For Each aPropertyInfo As System.Reflection.PropertyInfo In propertyInfo

                    ' DBNull cells set the property to Nothing. Other cells are assigned as the
                    ' column's stored object, so each column's data type must be assignable to the
                    ' matching property.
                    If dRow(aPropertyInfo.Name) Is DBNull.Value Then
                        aPropertyInfo.SetValue(s_salarydetail, Nothing, Nothing)
                    Else
                        aPropertyInfo.SetValue(s_salarydetail, dRow(aPropertyInfo.Name), Nothing)
                    End If

                Next
                retList.Add(s_salarydetail)
                RecordCount = RecordCount + 1
            End While

            s_salarydetail = Nothing
            propertyInfo = Nothing
            Return retList

        End If
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per list item. Nullable
    ''' property types are reduced to their underlying type, because a DataColumn cannot be typed as
    ''' Nullable(Of T).
    ''' </summary>
    Public Shared Function ToDataTable(s_salarydetailList as List(Of Pelravia.Bank.Model.s_SalaryDetail)) As System.Data.DataTable
    
        ' An empty list returns Nothing, and there is no first element to read property types
        ' from.
        If s_salarydetailList.Count = 0 Then
			return Nothing
        Else
            ' Column types come from the runtime type of the first element, and every other
            ' element is read with the same PropertyInfo objects.
            Dim propertyInfo() As System.Reflection.PropertyInfo = s_salarydetailList(0).GetType().GetProperties()

            Dim dt As New System.Data.DataTable()
            Dim i As Integer
            Dim dRow As System.Data.DataRow

            for i = 0 to propertyInfo.Length-1

                Dim Pi As System.Reflection.PropertyInfo = propertyInfo(i)
                ' Generic types are assumed to be Nullable(Of T). The underlying type name is cut
                ' out of the type's display name.
                If Pi.PropertyType.IsGenericType Then

                    ' For example, "System.Nullable`1[System.Int32]" is cut at the first "[" and
                    ' the brackets are removed, giving "System.Int32". GetType is called with
                    ' throwOnError False and ignoreCase True, so an unresolved name gives Nothing
                    ' instead of an exception.
                    dt.Columns.Add(new System.Data.DataColumn(Pi.Name, System.Type.GetType(Pi.PropertyType.ToString().Substring(Pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), false, true)))
                Else

                    dt.Columns.Add(new System.Data.DataColumn(Pi.Name, Pi.PropertyType))
                End If
            Next
            
            i = 0
            While i < s_salarydetailList.Count

                Dim s_salarydetail As Pelravia.Bank.Model.s_SalaryDetail = s_salarydetailList(i)

                dRow = dt.NewRow()

                For x As Integer = 0 to propertyInfo.Length-1

                    Dim Pi As System.Reflection.PropertyInfo = propertyInfo(x)

                    ' A property that returns Nothing is stored as DBNull, the marker a DataRow
                    ' uses for a missing value; otherwise the boxed property value is stored in
                    ' the column.
                    If Pi.GetValue(s_salarydetail, Nothing) is Nothing Then
                        dRow(Pi.Name) = DBNull.Value
                    Else
                        dRow(Pi.Name) = Pi.GetValue(s_salarydetail, Nothing)
                    End If
                Next
                ' Each row is added after all its cells are filled, and i advances once per list
                ' item, so the table has exactly one row for each element, in list order.
                dt.Rows.Add(dRow)
                i+=1
            End While
            
            dRow = Nothing
            propertyInfo = Nothing
            Return dt
        End If
    End Function
#End Region

End Class
End Namespace
