Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Namespace DataAccessLayer    
''' <summary>
''' Static data access for the p_LoanAnnexCoefficientHead table, with no instance state. Every
''' Insert, Update and Delete overload forwards to one full overload that picks the database, builds
''' the SQL text, binds parameters and runs the command. The Retrieve and RetrieveByKey overloads
''' all end in a single select that BuildList maps into model objects. ToListOfObjects and
''' ToDataTable convert between model lists and DataTables by reflection and never touch the
''' database.
''' </summary>
Public Class p_LoanAnnexCoefficientHeadDalc

	#Region "Insert methods"
	''' <summary>
	''' Overloads that take no ByRef id create a local id and throw away the generated key. Callers
	''' who need the new identity must use an overload with a ByRef LoanAnnexCoefficientHeadId.
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead)
		Dim LoanAnnexCoefficientHeadId As Integer = 0
      p_LoanAnnexCoefficientHeadDalc.Insert(p_loanannexcoefficienthead, Nothing, String.Empty, LoanAnnexCoefficientHeadId)
      End Sub

	Public Shared Sub Insert(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal connectionStringName As String)
		Dim LoanAnnexCoefficientHeadId As Integer = 0
      p_LoanAnnexCoefficientHeadDalc.Insert(p_loanannexcoefficienthead, Nothing, connectionStringName, LoanAnnexCoefficientHeadId)
      End Sub
    
	''' <summary>
	''' The caller's variable receives the identity value that the insert batch returns.
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByRef LoanAnnexCoefficientHeadId As Integer)
      p_LoanAnnexCoefficientHeadDalc.Insert(p_loanannexcoefficienthead, Nothing, String.Empty, LoanAnnexCoefficientHeadId)
      End Sub

	Public Shared Sub Insert(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal connectionStringName As String, ByRef LoanAnnexCoefficientHeadId As Integer)
      p_LoanAnnexCoefficientHeadDalc.Insert(p_loanannexcoefficienthead, Nothing, connectionStringName, LoanAnnexCoefficientHeadId)
      End Sub

	''' <summary>
	''' Passing a transaction runs the insert on that transaction's connection. The connection is
	''' then left open for the caller, who owns the transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal transaction As Common.DbTransaction, ByRef LoanAnnexCoefficientHeadId As Integer)
      p_LoanAnnexCoefficientHeadDalc.Insert(p_loanannexcoefficienthead, transaction, String.Empty, LoanAnnexCoefficientHeadId)
      End Sub

    Public Shared Sub Insert(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String)
		Dim LoanAnnexCoefficientHeadId As Integer = 0
		p_LoanAnnexCoefficientHeadDalc.Insert(p_loanannexcoefficienthead, transaction, connectionStringName, LoanAnnexCoefficientHeadId)
    End Sub

    Public Shared Sub Insert(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal transaction As Common.DbTransaction)
		Dim LoanAnnexCoefficientHeadId As Integer = 0
      p_LoanAnnexCoefficientHeadDalc.Insert(p_loanannexcoefficienthead, transaction, String.Empty, LoanAnnexCoefficientHeadId)
      End Sub
    
	''' <summary>
	''' Builds a parameterised INSERT covering all ten data columns, appends a scope_identity select
	''' to the same batch and writes the returned key into the ByRef argument.
	''' LoanAnnexCoefficientHeadId is never in the column list, so the database supplies it and any
	''' value already set on the object is ignored.
	''' </summary>
	Public Shared Sub Insert(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String, ByRef LoanAnnexCoefficientHeadId As Integer)
		Dim db As Database
		' A Nothing or empty name falls back to the default name held by ConfigManager. Any other
		' value must name a connection string that DatabaseFactory can resolve, or CreateDatabase
		' throws.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As String
		Dim sb As New StringBuilder
		' The column list and the placeholders below are written in the same order. Adding a
		' column means adding it in three places: here, a placeholder, and an AddInParameter with
		' the same parameter name.
		sb.Append("insert into p_LoanAnnexCoefficientHead(")
		sb.Append("[LoanAnnexId], [CoefficientHeadId], [Caption], [SeqNo], [ConstantId], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sb.Append(") values( ")
		 ' BuildParameterName adds the provider's prefix. On SQL Server the placeholder becomes
		 ' @LoanAnnexId, and AddInParameter uses the same call so the names match.
		 sb.AppendFormat("{0}", db.BuildParameterName("LoanAnnexId"))
		 sb.AppendFormat(", {0}", db.BuildParameterName("CoefficientHeadId"))
         sb.AppendFormat(", {0}", db.BuildParameterName("Caption"))
		 sb.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
		 sb.AppendFormat(", {0}", db.BuildParameterName("ConstantId"))
		 sb.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
		 sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		 sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		 sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		 sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sb.Append(")")
		' Running the select in the same batch makes ExecuteScalar return the identity created by
		' this insert. The result is then converted to Integer with CType.
		sb.Append(" select scope_identity()")

		sqlCommand = sb.ToString()
		dbCommand = db.GetSqlStringCommand(sqlCommand)

		Dim iLoanAnnexId As Object
		' An empty Nullable is sent as DBNull, so the column is stored as NULL. Any present value,
		' including Integer.MinValue, is sent unchanged on insert.
		If p_loanannexcoefficienthead.LoanAnnexId.HasValue Then
           iLoanAnnexId = p_loanannexcoefficienthead.LoanAnnexId
		Else
           iLoanAnnexId = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, iLoanAnnexId)

		Dim iCoefficientHeadId As Object
		If p_loanannexcoefficienthead.CoefficientHeadId.HasValue Then
           iCoefficientHeadId = p_loanannexcoefficienthead.CoefficientHeadId
		Else
           iCoefficientHeadId = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientHeadId"), DbType.Int32, iCoefficientHeadId)

         Dim iCaption As Object
		' Only a Nothing string becomes NULL. An empty string is stored as an empty string.
		If Not p_loanannexcoefficienthead.Caption Is Nothing Then
           iCaption = p_loanannexcoefficienthead.Caption
		Else
           iCaption = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, iCaption)

		Dim iSeqNo As Object
		If p_loanannexcoefficienthead.SeqNo.HasValue Then
           iSeqNo = p_loanannexcoefficienthead.SeqNo
		Else
           iSeqNo = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, iSeqNo)

		Dim iConstantId As Object
		If p_loanannexcoefficienthead.ConstantId.HasValue Then
           iConstantId = p_loanannexcoefficienthead.ConstantId
		Else
           iConstantId = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, iConstantId)

         Dim iRemarks As Object
		If Not p_loanannexcoefficienthead.Remarks Is Nothing Then
           iRemarks = p_loanannexcoefficienthead.Remarks
		Else
           iRemarks = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, iRemarks)

		Dim iCreatedBy As Object
		If p_loanannexcoefficienthead.CreatedBy.HasValue Then
           iCreatedBy = p_loanannexcoefficienthead.CreatedBy
		Else
           iCreatedBy = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, iCreatedBy)

		Dim iCreatedOn As Object
		' A date equal to DateTime.MinValue is treated like a missing date and stored as NULL, as
		' is an empty Nullable.
		If p_loanannexcoefficienthead.CreatedOn.HasValue AndAlso p_loanannexcoefficienthead.CreatedOn.Value <> DateTime.MinValue Then
           iCreatedOn = p_loanannexcoefficienthead.CreatedOn
		Else
           iCreatedOn = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, iCreatedOn)

		Dim iLastModifiedBy As Object
		If p_loanannexcoefficienthead.LastModifiedBy.HasValue Then
           iLastModifiedBy = p_loanannexcoefficienthead.LastModifiedBy
		Else
           iLastModifiedBy = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, iLastModifiedBy)

		Dim iLastModifiedOn As Object
		If p_loanannexcoefficienthead.LastModifiedOn.HasValue AndAlso p_loanannexcoefficienthead.LastModifiedOn.Value <> DateTime.MinValue Then
           iLastModifiedOn = p_loanannexcoefficienthead.LastModifiedOn
		Else
           iLastModifiedOn = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, iLastModifiedOn)

        Try

			' With no transaction, the Database object opens and manages its own connection for
			' this one command. Otherwise the command joins the given transaction.
			If transaction Is Nothing Then
				LoanAnnexCoefficientHeadId = CType(db.ExecuteScalar(dbCommand), Integer)
			Else
				LoanAnnexCoefficientHeadId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
			End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied, because a
            ' transaction's connection must stay open until the caller commits or rolls back.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update methods"
	 ''' <summary>
	 ''' Update overloads without criteria target the row whose key equals the object's
	 ''' LoanAnnexCoefficientHeadId. The return value is the number of rows changed.
	 ''' </summary>
	 Public Shared Function Update(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead) As Integer
        Dim recordsAffected As Integer = Update(p_loanannexcoefficienthead, Nothing, Nothing, String.Empty)
        Return recordsAffected
    End Function

    Public Shared Function Update(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal transaction As Common.DbTransaction) As Integer
        Dim recordsAffected As Integer = Update(p_loanannexcoefficienthead, Nothing, transaction, String.Empty)
        Return recordsAffected
    End Function

	Public Shared Function Update(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim recordsAffected As Integer = Update(p_loanannexcoefficienthead, Nothing, transaction, connectionStringName)
        Return recordsAffected
    End Function

    ''' <summary>
    ''' The String overloads treat that string as criteria, meaning a raw WHERE predicate. The
    ''' DbTransaction overloads above treat the second argument as a transaction instead.
    ''' </summary>
    Public Shared Function Update(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal criteria As String) As Integer
      Dim recordsAffected As Integer = Update(p_loanannexcoefficienthead, criteria, Nothing, String.Empty)
      Return recordsAffected
    End Function

    Public Shared Function Update(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal criteria As String, ByVal connectionStringName As String) As Integer
      Dim recordsAffected As Integer = Update(p_loanannexcoefficienthead, criteria, Nothing, connectionStringName)
      Return recordsAffected
    End Function

	Public Shared Function Update(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Integer
        Dim recordsAffected As Integer = Update(p_loanannexcoefficienthead, criteria, transaction, String.Empty)
        Return recordsAffected
    End Function

	''' <summary>
	''' Performs a partial update: only properties that carry a value appear in the SET list, so
	''' unset properties leave their columns as they are. Returns 0 without contacting the database
	''' when nothing is set, otherwise the rows-affected count.
	''' </summary>
	Public Shared Function Update(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As String
        Dim sb As New StringBuilder
		 ' Each present property adds a "Column = parameter" fragment to the builder. At this
		 ' point the builder holds only SET fragments, which the empty check below relies on.
		 If p_loanannexcoefficienthead.LoanAnnexId.HasValue Then
           ' A comma is added only when a fragment is already present. For example, with only
           ' SeqNo and Remarks set, this yields "SeqNo = @SeqNo, Remarks = @Remarks".
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("LoanAnnexId = {0}", db.BuildParameterName("LoanAnnexId"))
         End If 

		 If p_loanannexcoefficienthead.CoefficientHeadId.HasValue Then
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("CoefficientHeadId = {0}", db.BuildParameterName("CoefficientHeadId"))
         End If 

		 ' For strings, Nothing means "leave unchanged". An empty string is written as an empty
		 ' string, so this path cannot set the column to NULL.
		 If Not p_loanannexcoefficienthead.Caption Is Nothing Then
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
         End If 
         
		 If p_loanannexcoefficienthead.SeqNo.HasValue Then
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
         End If 

		 If p_loanannexcoefficienthead.ConstantId.HasValue Then
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("ConstantId = {0}", db.BuildParameterName("ConstantId"))
         End If 

		 If Not p_loanannexcoefficienthead.Remarks Is Nothing Then
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
         End If 

		 If p_loanannexcoefficienthead.CreatedBy.HasValue Then
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
         End If 

		 ' Date fields are included whenever HasValue is true. A DateTime.MinValue value is still
		 ' placed in SET and later bound as NULL.
		 If p_loanannexcoefficienthead.CreatedOn.HasValue Then
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
         End If 

		 If p_loanannexcoefficienthead.LastModifiedBy.HasValue Then
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
         End If 

		 If p_loanannexcoefficienthead.LastModifiedOn.HasValue Then
           If Not String.IsNullOrEmpty(sb.ToString()) Then
             sb.Append(", ")
           End If
		   sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
         End If 
        
		' No property had a value, so there is nothing to update. Zero is returned and no SQL is
		' run.
		If sb.Length = 0 Then
			Return 0
		End If

		' Without criteria, the row is chosen by primary key. With criteria, the key on the object
		' is ignored and every row matching the predicate receives the same values.
		If String.IsNullOrEmpty(criteria) Then
              sb.AppendFormat("  where  LoanAnnexCoefficientHeadId = {0}", db.BuildParameterName("LoanAnnexCoefficientHeadId"))
        Else
          ' The criteria text is put into the SQL exactly as given. It must be a complete
          ' predicate in the target database's syntax.
          sb.AppendFormat(" where {0}", criteria)
		End If
        	' The UPDATE head is prepended only after the empty check. For example, the result can
        	' be "update p_LoanAnnexCoefficientHead set SeqNo = @SeqNo  where
        	' LoanAnnexCoefficientHeadId = @LoanAnnexCoefficientHeadId".
        	sb.Insert(0, "update p_LoanAnnexCoefficientHead set ")
        	sqlCommand = sb.ToString()
        	dbCommand = db.GetSqlStringCommand(sqlCommand)


        ' Each parameter is added under exactly the same condition as its SET fragment above. If
        ' the two drift apart, the command has a placeholder with no parameter, or an extra
        ' parameter.
        If p_loanannexcoefficienthead.LoanAnnexId.HasValue Then
        ' Integer.MinValue marks "set this column to NULL". A caller clears a foreign key, for
        ' example, by assigning Integer.MinValue rather than leaving the property empty, which
        ' would skip the column.
        If p_loanannexcoefficienthead.LoanAnnexId.Value = Integer.MinValue Then
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, DBNull.Value)
        Else
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, p_loanannexcoefficienthead.LoanAnnexId)
        End If
        End If

        If p_loanannexcoefficienthead.CoefficientHeadId.HasValue Then
        If p_loanannexcoefficienthead.CoefficientHeadId.Value = Integer.MinValue Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientHeadId"), DbType.Int32, DBNull.Value)
        Else
			db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientHeadId"), DbType.Int32, p_loanannexcoefficienthead.CoefficientHeadId)
        End If
        End If

        ' Strings have no NULL marker here. A non-Nothing value, even an empty one, is written as
        ' given.
        If p_loanannexcoefficienthead.Caption IsNot Nothing Then
           db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, p_loanannexcoefficienthead.Caption)
        End If

        If p_loanannexcoefficienthead.SeqNo.HasValue Then
        If p_loanannexcoefficienthead.SeqNo.Value = Integer.MinValue Then
			db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
        Else
			db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_loanannexcoefficienthead.SeqNo)
        End If
        End If

        If p_loanannexcoefficienthead.ConstantId.HasValue Then
        If p_loanannexcoefficienthead.ConstantId.Value = Integer.MinValue Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, DBNull.Value)
        Else
			db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, p_loanannexcoefficienthead.ConstantId)
        End If
        End If

        If p_loanannexcoefficienthead.Remarks IsNot Nothing Then
           db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_loanannexcoefficienthead.Remarks)
        End If

        If p_loanannexcoefficienthead.CreatedBy.HasValue Then
        If p_loanannexcoefficienthead.CreatedBy.Value = Integer.MinValue Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        Else
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loanannexcoefficienthead.CreatedBy)
        End If
        End If

        If p_loanannexcoefficienthead.CreatedOn.HasValue Then
        ' DateTime.MinValue is the NULL marker for dates, matching the Integer.MinValue rule for
        ' the integer columns.
        If p_loanannexcoefficienthead.CreatedOn.Value = DateTime.MinValue Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
        Else
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanannexcoefficienthead.CreatedOn)
        End If
        End If

        If p_loanannexcoefficienthead.LastModifiedBy.HasValue Then
        If p_loanannexcoefficienthead.LastModifiedBy.Value = Integer.MinValue Then
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
        Else
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanannexcoefficienthead.LastModifiedBy)
        End If
        End If

        If p_loanannexcoefficienthead.LastModifiedOn.HasValue Then
        If p_loanannexcoefficienthead.LastModifiedOn.Value = DateTime.MinValue Then
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
        Else
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanannexcoefficienthead.LastModifiedOn)
        End If
        End If

        ' The key parameter is bound only when the default WHERE clause was used. A criteria
        ' string has no placeholder to fill.
        If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientHeadId"), DbType.Int32, p_loanannexcoefficienthead.LoanAnnexCoefficientHeadId)
		End If
        Dim recordsAffected As Integer
		Try
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the provider's count of affected rows. Zero means that
				' no row matched the key or criteria.
				recordsAffected = db.ExecuteNonQuery(dbCommand)
			Else
				recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return recordsAffected
    End Function
#End Region

#Region "Delete methods"
	''' <summary>
	''' Object-based Delete overloads remove the row whose key equals the object's
	''' LoanAnnexCoefficientHeadId. Every other field is ignored.
	''' </summary>
	Public Shared Function Delete(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead) As Integer
        Dim recordsAffected As Integer = Delete(p_loanannexcoefficienthead, Nothing, Nothing, String.Empty)
        Return recordsAffected

    End Function

	Public Shared Function Delete(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal transaction As Common.DbTransaction) As Integer
        Dim recordsAffected As Integer = Delete(p_loanannexcoefficienthead, Nothing, transaction, String.Empty)
        Return recordsAffected
    End Function

    Public Shared Function Delete(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim recordsAffected As Integer = Delete(p_loanannexcoefficienthead, Nothing, transaction, connectionStringName)
        Return recordsAffected
    End Function

    ''' <summary>
    ''' Criteria-only overloads pass Nothing as the object. They therefore need a non-empty
    ''' criteria, because an empty one makes the main overload read the key from that Nothing
    ''' object.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim recordsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return recordsAffected
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim recordsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return recordsAffected
    End Function
    
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Integer
        Dim recordsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return recordsAffected
    End Function

	''' <summary>
	''' Builds a DELETE that either matches the primary key or uses the caller's predicate, then
	''' returns the number of rows removed.
	''' </summary>
	Public Shared Function Delete(ByVal p_loanannexcoefficienthead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As String
        Dim sb As New StringBuilder
		sb.AppendFormat("delete from p_LoanAnnexCoefficientHead")
		' Empty criteria selects by key. Otherwise the predicate is appended as given and may
		' match many rows, or all of them if it is always true.
		If String.IsNullOrEmpty(criteria) Then
			sb.AppendFormat(" where LoanAnnexCoefficientHeadId =  {0}", db.BuildParameterName("LoanAnnexCoefficientHeadId"))
		Else
			sb.AppendFormat(" where {0}", criteria)
		End If

		sqlCommand = sb.ToString()
        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand)

        If String.IsNullOrEmpty(criteria) Then
		' The key comes from the supplied object, which must therefore be non-Nothing on this
		' path.
		db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientHeadId"), DbType.Int32, p_loanannexcoefficienthead.LoanAnnexCoefficientHeadId)
		End If
		Dim recordsAffected As Integer
        Try
            If transaction Is Nothing Then
                recordsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert and Update, a transaction's connection is left open for its owner.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return recordsAffected
    End Function
#End Region

#Region "Retrieve methods"
    ''' <summary>
    ''' Runs "select * from p_LoanAnnexCoefficientHead", with the criteria appended when it is
    ''' given, and maps every returned row through BuildList. An empty result yields an empty list,
    ''' not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead)
      Dim sqlCommand As String = "select * from p_LoanAnnexCoefficientHead" 
      If Not String.IsNullOrEmpty(criteria) Then
            ' The criteria text is concatenated as given, after " where ". Callers supply a full
            ' predicate, such as "LoanAnnexId = 5".
            sqlCommand = sqlCommand + " where " + criteria
      End If
      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
         db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
         db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dataReader As Common.DbDataReader = Nothing
		Try
         ' The reader is consumed fully by BuildList before the Finally block closes it, so the
         ' returned list does not depend on the reader.
         dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), Common.DbDataReader)
         Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' The null check covers the case where ExecuteReader threw before dataReader was
			' assigned.
			If dataReader IsNot Nothing Then
            If Not dataReader.IsClosed Then dataReader.Close()
         End If
      End Try
    End Function

    ''' <summary>
    ''' Uses no filter and the default connection, so it returns every row in the table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead)
      Dim objListOfp_LoanAnnexCoefficientHead As List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead) = Retrieve(String.Empty, String.Empty)
        Return objListOfp_LoanAnnexCoefficientHead
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead)
      Dim objListOfp_LoanAnnexCoefficientHead As List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead) = Retrieve(criteria, String.Empty)
        Return objListOfp_LoanAnnexCoefficientHead
    End Function

    ''' <summary>
    ''' Builds the criteria from the key and returns the first match, or Nothing when no row has
    ''' that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal loanannexcoefficientheadid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead
		' For example, id 42 produces the criteria "LoanAnnexCoefficientHeadId = 42". This is an
		' integer, so it is formatted directly into the SQL.
		Dim objListOfp_LoanAnnexCoefficientHead As List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead) = Retrieve(String.Format("LoanAnnexCoefficientHeadId = {0}", loanannexcoefficientheadid), connectionStringName)
		If objListOfp_LoanAnnexCoefficientHead.Count = 0 Then Return Nothing
		Return objListOfp_LoanAnnexCoefficientHead(0)
    End Function

	Public Shared Function RetrieveByKey(ByVal loanannexcoefficientheadid As Integer) As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead
		Dim objp_LoanAnnexCoefficientHead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead = RetrieveByKey(loanannexcoefficientheadid, String.Empty)
		Return objp_LoanAnnexCoefficientHead
	End Function

    ''' <summary>
    ''' Creates one model object per row, reading each column by name. Every named column must be
    ''' present in the result set, or the reader's name lookup throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As Common.DbDataReader) As List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead)
        Dim listOfp_LoanAnnexCoefficientHead As New List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead)
        Dim objp_LoanAnnexCoefficientHead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead
        Do While dataReader.Read()
			objp_LoanAnnexCoefficientHead = New Pelravia.Bank.Model.p_LoanAnnexCoefficientHead()
			' A DBNull column is skipped, so the property keeps the default it gets from the
			' model's constructor.
			If (Not IsDBNull(dataReader("LoanAnnexCoefficientHeadId"))) Then objp_LoanAnnexCoefficientHead.LoanAnnexCoefficientHeadId = CType(dataReader("LoanAnnexCoefficientHeadId"), Integer)
			If (Not IsDBNull(dataReader("LoanAnnexId"))) Then objp_LoanAnnexCoefficientHead.LoanAnnexId = CType(dataReader("LoanAnnexId"), Integer)
			If (Not IsDBNull(dataReader("CoefficientHeadId"))) Then objp_LoanAnnexCoefficientHead.CoefficientHeadId = CType(dataReader("CoefficientHeadId"), Integer)
			If (Not IsDBNull(dataReader("Caption"))) Then objp_LoanAnnexCoefficientHead.Caption = CType(dataReader("Caption"), String)
			If (Not IsDBNull(dataReader("SeqNo"))) Then objp_LoanAnnexCoefficientHead.SeqNo = CType(dataReader("SeqNo"), Integer)
			If (Not IsDBNull(dataReader("ConstantId"))) Then objp_LoanAnnexCoefficientHead.ConstantId = CType(dataReader("ConstantId"), Integer)
			If (Not IsDBNull(dataReader("Remarks"))) Then objp_LoanAnnexCoefficientHead.Remarks = CType(dataReader("Remarks"), String)
			If (Not IsDBNull(dataReader("CreatedBy"))) Then objp_LoanAnnexCoefficientHead.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			If (Not IsDBNull(dataReader("CreatedOn"))) Then objp_LoanAnnexCoefficientHead.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			If (Not IsDBNull(dataReader("LastModifiedBy"))) Then objp_LoanAnnexCoefficientHead.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
			If (Not IsDBNull(dataReader("LastModifiedOn"))) Then objp_LoanAnnexCoefficientHead.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			
			listOfp_LoanAnnexCoefficientHead.Add(objp_LoanAnnexCoefficientHead)
        Loop

        Return listOfp_LoanAnnexCoefficientHead
    End Function

    ''' <summary>
    ''' Copies DataTable rows into model objects by matching each public property name to a column
    ''' name. A table with zero rows returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead)
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim lstp_LoanAnnexCoefficientHead As New List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead)
            Dim obj_p_LoanAnnexCoefficientHead As New Pelravia.Bank.Model.p_LoanAnnexCoefficientHead
            ' The property list is read once from a sample instance and reused for every row,
            ' since every row produces the same model type.
            Dim properties() As Reflection.PropertyInfo = obj_p_LoanAnnexCoefficientHead.GetType.GetProperties()
            For Each row As DataRow In dt.Rows
                obj_p_LoanAnnexCoefficientHead = New Pelravia.Bank.Model.p_LoanAnnexCoefficientHead()
                For Each property1 As Reflection.PropertyInfo In properties
                    ' Every property of the model needs a column of the same name, because the row
                    ' indexer throws for an unknown column.
                    If row(property1.Name) Is DBNull.Value Then
                        ' A DBNull cell sets the property to Nothing, which is the empty value for
                        ' the model's Nullable and String properties.
                        property1.SetValue(obj_p_LoanAnnexCoefficientHead, Nothing, Nothing)
                    Else
                        ' The cell value is assigned without conversion, so the column type must
                        ' be assignable to the property type. For example, an Int32 cell fits an
                        ' Integer? property.
                        property1.SetValue(obj_p_LoanAnnexCoefficientHead, row(property1.Name), Nothing)
                    End If
                Next
                lstp_LoanAnnexCoefficientHead.Add(obj_p_LoanAnnexCoefficientHead)
            Next
            obj_p_LoanAnnexCoefficientHead = Nothing
            properties = Nothing
            Return lstp_LoanAnnexCoefficientHead
        End If
    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns are the model's public properties, with one row per list
    ''' item. An empty list returns Nothing rather than an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_loanannexcoefficientheadList As List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientHead)) As DataTable
        If p_loanannexcoefficientheadList.Count = 0 Then
            Return Nothing
        Else
            ' Column names and types come from the runtime type of the first element and are then
            ' applied to every element.
            Dim properties() As Reflection.PropertyInfo = p_loanannexcoefficientheadList(0).GetType.GetProperties()
            Dim oDataTable As New DataTable
            Dim oDataRow As DataRow
            Dim intCounter As Integer = 0
            While (intCounter < properties.Length)
                Dim property1 As System.Reflection.PropertyInfo = properties(intCounter)
                ' A DataColumn cannot hold a Nullable type, so the inner type name is taken from
                ' the type's text. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
                ' "[System.Int32]", then the brackets are removed, leaving "System.Int32". GetType
                ' resolves it without throwing and ignores case.
                If property1.PropertyType.IsGenericType Then
                    oDataTable.Columns.Add(New DataColumn(property1.Name, System.Type.GetType((property1.PropertyType.ToString.Substring(property1.PropertyType.ToString.IndexOf("[")).Replace("[", "")).Replace("]", ""), False, True)))
                Else
                    oDataTable.Columns.Add(New DataColumn(property1.Name, property1.PropertyType))
                End If
                intCounter += 1
            End While
            intCounter = 0
            While (intCounter < p_loanannexcoefficientheadList.Count)
                Dim obj_p_LoanAnnexCoefficientHead As Pelravia.Bank.Model.p_LoanAnnexCoefficientHead = p_loanannexcoefficientheadList(intCounter)
                oDataRow = oDataTable.NewRow()
                For Each property1 As System.Reflection.PropertyInfo In properties
                    ' Nothing values become DBNull in the row, which is the reverse of the mapping
                    ' in ToListOfObjects.
                    If property1.GetValue(obj_p_LoanAnnexCoefficientHead, Nothing) Is Nothing Then
                        oDataRow.Item(property1.Name) = DBNull.Value
                    Else
                        oDataRow.Item(property1.Name) = property1.GetValue(obj_p_LoanAnnexCoefficientHead, Nothing)
                    End If
                Next
                oDataTable.Rows.Add(oDataRow)
                intCounter += 1
            End While
            oDataRow = Nothing
            properties = Nothing
            Return oDataTable
        End If
    End Function
#End Region

End Class
End Namespace
