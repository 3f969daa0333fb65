Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' This class is created to perform DB operations related to p_AnnexItemFormula table
	''' </summary>
	Public Class p_AnnexItemFormulaDalc		

#Region "Insert Methods..."		
		''' <summary>
		''' This method Inserts a record into the p_AnnexItemFormula table.
		''' </summary>
		''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>	
		Public Shared Sub Insert(ByVal p_annexitemformula As p_AnnexItemFormula)
			Dim AnnexItemFormulaId As Integer = 0
			Insert(p_annexitemformula, Nothing, String.Empty, AnnexItemFormulaId)
		End Sub
		''' <summary>
		''' This method Inserts a record into the p_AnnexItemFormula table.
		''' </summary>
		''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
		''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>			
		Public Shared Sub Insert(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal connectionStringName As String)
			Dim AnnexItemFormulaId As Integer = 0
			Insert(p_annexitemformula, Nothing, connectionStringName, AnnexItemFormulaId)
		End Sub		
		''' <summary>
		''' This method Inserts a record into the p_AnnexItemFormula table.
		''' </summary>
		''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>		
		''' <param name="AnnexItemFormulaId">Primary key.</param>		
		Public Shared Sub Insert(ByVal p_annexitemformula As p_AnnexItemFormula, ByRef AnnexItemFormulaId As Integer)
			Insert(p_annexitemformula, Nothing, String.Empty, AnnexItemFormulaId)
		End Sub
		''' <summary>
		''' This method Inserts a record into the p_AnnexItemFormula table.
		''' </summary>
		''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
		''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>		
		''' <param name="AnnexItemFormulaId">Primary key.</param>		
		Public Shared Sub Insert(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal connectionStringName As String, ByRef AnnexItemFormulaId As Integer)
			Insert(p_annexitemformula, Nothing, connectionStringName, AnnexItemFormulaId)
		End Sub
		''' <summary>
		''' This method Inserts a record into the p_AnnexItemFormula table 
		''' using the Transaction Object provided.
		''' </summary>
		''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
		''' <param name="transaction">A reference to a Transaction object to be used.</param>
		''' <param name="AnnexItemFormulaId">Primary key.</param>		
		Public Shared Sub Insert(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal transaction As DbTransaction, ByRef AnnexItemFormulaId As Integer)
			Insert(p_annexitemformula, transaction, String.Empty, AnnexItemFormulaId)
		End Sub
		''' <summary>
		''' This method Inserts a record into the p_AnnexItemFormula table 
		''' using the Transaction Object and a Connection String provided.
		''' </summary>
		''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
		''' <param name="transaction">A reference to a Transaction object to be used.</param>
		''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>					
		Public Shared Sub Insert(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim AnnexItemFormulaId As Integer = 0
			Insert(p_annexitemformula, transaction, connectionStringName, AnnexItemFormulaId)
		End Sub
		''' <summary>
		''' This method Inserts a record into the p_AnnexItemFormula table 
		''' using the Transaction Object provided.
		''' </summary>
		''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
		''' <param name="transaction">A reference to a Transaction object to be used.</param>					
		Public Shared Sub Insert(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal transaction As DbTransaction)
			Dim AnnexItemFormulaId As Integer = 0
			Insert(p_annexitemformula, transaction, String.Empty, AnnexItemFormulaId)
		End Sub
		''' <summary>
		''' This method Inserts a record into the p_AnnexItemFormula table 
		''' using the Transaction Object and a Connection String provided.
		''' </summary>
		''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
		''' <param name="transaction">A reference to a Transaction object to be used.</param>
		''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>					
		''' <param name="AnnexItemFormulaId">Primary key.</param>		
		Public Shared Sub Insert(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AnnexItemFormulaId As Integer)
			
			Dim _db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
			_db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim _dbcmd As DbCommand			
			Dim _result As Object
			
			Dim sql As StringBuilder = New StringBuilder			
			sql.Append("insert into p_AnnexItemFormula(")
			
			sql.Append("[AnnexId], [ColHeadingId], [SchemeContributorId], [CoefficientItemId], [ChildAnnexId], [ChildColHeadingId], [ChildSchemeContributorId], [ChildCoefficientItemId], [ConstantValue], [OperatorId], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            sql.AppendFormat("{0}", _db.BuildParameterName("AnnexId"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("ColHeadingId"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("SchemeContributorId"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("CoefficientItemId"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("ChildAnnexId"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("ChildColHeadingId"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("ChildSchemeContributorId"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("ChildCoefficientItemId"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("ConstantValue"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("OperatorId"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("SeqNo"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("Remarks"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("Status"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", _db.BuildParameterName("LastModifiedOn"))
            sql.Append(")")
			
			sql.Append(" select scope_identity()")

			_dbcmd = _db.GetSqlStringCommand(sql.ToString())				

			If p_annexitemformula.AnnexId IsNot Nothing Then
				_result = p_annexitemformula.AnnexId
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("AnnexId"), DbType.Int32, _result)

			If p_annexitemformula.ColHeadingId IsNot Nothing Then
				_result = p_annexitemformula.ColHeadingId
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("ColHeadingId"), DbType.Int32, _result)

			If p_annexitemformula.SchemeContributorId IsNot Nothing Then
				_result = p_annexitemformula.SchemeContributorId
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("SchemeContributorId"), DbType.Int32, _result)

			If p_annexitemformula.CoefficientItemId IsNot Nothing Then
				_result = p_annexitemformula.CoefficientItemId
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("CoefficientItemId"), DbType.Int32, _result)

			If p_annexitemformula.ChildAnnexId IsNot Nothing Then
				_result = p_annexitemformula.ChildAnnexId
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildAnnexId"), DbType.Int32, _result)

			If p_annexitemformula.ChildColHeadingId IsNot Nothing Then
				_result = p_annexitemformula.ChildColHeadingId
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildColHeadingId"), DbType.Int32, _result)

			If p_annexitemformula.ChildSchemeContributorId IsNot Nothing Then
				_result = p_annexitemformula.ChildSchemeContributorId
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, _result)

			If p_annexitemformula.ChildCoefficientItemId IsNot Nothing Then
				_result = p_annexitemformula.ChildCoefficientItemId
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildCoefficientItemId"), DbType.Int32, _result)

			If p_annexitemformula.ConstantValue IsNot Nothing Then
				_result = p_annexitemformula.ConstantValue
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("ConstantValue"), DbType.Decimal, _result)

			If p_annexitemformula.OperatorId IsNot Nothing Then
				_result = p_annexitemformula.OperatorId
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("OperatorId"), DbType.Int32, _result)

			If p_annexitemformula.SeqNo IsNot Nothing Then
				_result = p_annexitemformula.SeqNo
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("SeqNo"), DbType.Int32, _result)

			If p_annexitemformula.Remarks IsNot Nothing Then
				_result = p_annexitemformula.Remarks
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("Remarks"), DbType.String, _result)

			If p_annexitemformula.Status IsNot Nothing Then
				_result = p_annexitemformula.Status
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("Status"), DbType.Int32, _result)

			If p_annexitemformula.CreatedBy IsNot Nothing Then
				_result = p_annexitemformula.CreatedBy
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, _result)

			If p_annexitemformula.CreatedOn IsNot Nothing AndAlso p_annexitemformula.CreatedOn.Value <> DateTime.MinValue Then
				_result = p_annexitemformula.CreatedOn
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, _result)

			If p_annexitemformula.LastModifiedBy IsNot Nothing Then
				_result = p_annexitemformula.LastModifiedBy
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, _result)

			If p_annexitemformula.LastModifiedOn IsNot Nothing AndAlso p_annexitemformula.LastModifiedOn.Value <> DateTime.MinValue Then
				_result = p_annexitemformula.LastModifiedOn
			Else
				_result = DBNull.Value
			End If
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, _result)
 
			Try
				If transaction Is Nothing Then
					AnnexItemFormulaId = CInt(_db.ExecuteScalar(_dbcmd))
				Else
					AnnexItemFormulaId = CInt(_db.ExecuteScalar(_dbcmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
		 	 		If _dbcmd.Connection IsNot Nothing AndAlso _dbcmd.Connection.State = ConnectionState.Open Then
		 	 			_dbcmd.Connection.Close()
		 	 		End If
		 	 	End If
			End Try
		End Sub
#End Region

#Region "Update Methods..."

''' <summary>
''' This method Updates a record in the p_AnnexItemFormula table.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>	
Public Shared Function Update(ByVal p_annexitemformula As p_AnnexItemFormula) As Integer
	Return Update(p_annexitemformula, Nothing, Nothing, String.Empty)
End Function
''' <summary>
''' This method Updates a record in the p_AnnexItemFormula table
''' using the Transaction Object provided.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
''' <param name="transaction">A reference to a Transaction object to be used.</param>				
Public Shared Function Update(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal transaction As DbTransaction) As Integer
	Return Update(p_annexitemformula, Nothing, transaction, String.Empty)
End Function
''' <summary>
''' This method Updates a record in the p_AnnexItemFormula table
''' using the Transaction Object and Connection String provided.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>
''' <param name="transaction">A reference to a Transaction object to be used.</param>				
Public Shared Function Update(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
	Return Update(p_annexitemformula, Nothing, transaction, connectionStringName)
End Function
''' <summary>
''' This method Updates a record in the p_AnnexItemFormula table based on a custom criteria.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
''' <param name="criteria">A criteria string for update.</param>				
Public Shared Function Update(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal criteria As String) As Integer
	Return Update(p_annexitemformula, criteria, Nothing, String.Empty)
End Function

''' <summary>
''' This method Updates a record in the p_AnnexItemFormula table based on a custom criteria.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
''' <param name="criteria">A criteria string for update.</param>				
''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>				
Public Shared Function Update(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal criteria As String, ByVal connectionStringName As String) As Integer
	Return Update(p_annexitemformula, criteria, Nothing, connectionStringName)
End Function
''' <summary>
''' This method Updates a record in the p_AnnexItemFormula table based on a custom criteria
''' using the Transaction Object provided.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
''' <param name="criteria">A criteria string for update.</param>
''' <param name="transaction">A reference to a Transaction object to be used.</param>
Public Shared Function Update(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(p_annexitemformula, criteria, transaction, String.Empty)
   End Function
''' <summary>
''' This method Updates a record in the p_AnnexItemFormula table based on a custom criteria
''' using the Transaction Object and Connection String provided.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
''' <param name="criteria">A criteria string for update.</param>
''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>		
''' <param name="transaction">A reference to a Transaction object to be used.</param>
Public Shared Function Update(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			
	Dim _db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
	_db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
	Else
	_db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
			
	Dim _dbcmd As DbCommand									

	Dim sql As StringBuilder = New StringBuilder	
	Dim _result As Integer		
	If p_annexitemformula.AnnexId IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("AnnexId = {0}", _db.BuildParameterName("AnnexId"))
	End If
			
	If p_annexitemformula.ColHeadingId IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("ColHeadingId = {0}", _db.BuildParameterName("ColHeadingId"))
	End If
			
	If p_annexitemformula.SchemeContributorId IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("SchemeContributorId = {0}", _db.BuildParameterName("SchemeContributorId"))
	End If
			
	If p_annexitemformula.CoefficientItemId IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("CoefficientItemId = {0}", _db.BuildParameterName("CoefficientItemId"))
	End If
			
	If p_annexitemformula.ChildAnnexId IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("ChildAnnexId = {0}", _db.BuildParameterName("ChildAnnexId"))
	End If
			
	If p_annexitemformula.ChildColHeadingId IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("ChildColHeadingId = {0}", _db.BuildParameterName("ChildColHeadingId"))
	End If
			
	If p_annexitemformula.ChildSchemeContributorId IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("ChildSchemeContributorId = {0}", _db.BuildParameterName("ChildSchemeContributorId"))
	End If
			
	If p_annexitemformula.ChildCoefficientItemId IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("ChildCoefficientItemId = {0}", _db.BuildParameterName("ChildCoefficientItemId"))
	End If
			
	If p_annexitemformula.ConstantValue IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("ConstantValue = {0}", _db.BuildParameterName("ConstantValue"))
	End If
			
	If p_annexitemformula.OperatorId IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("OperatorId = {0}", _db.BuildParameterName("OperatorId"))
	End If
			
	If p_annexitemformula.SeqNo IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("SeqNo = {0}", _db.BuildParameterName("SeqNo"))
	End If
			
	If p_annexitemformula.Remarks IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("Remarks = {0}", _db.BuildParameterName("Remarks"))
	End If
			
	If p_annexitemformula.Status IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("Status = {0}", _db.BuildParameterName("Status"))
	End If
			
	If p_annexitemformula.CreatedBy IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("CreatedBy = {0}", _db.BuildParameterName("CreatedBy"))
	End If
			
	If p_annexitemformula.CreatedOn IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("CreatedOn = {0}", _db.BuildParameterName("CreatedOn"))
	End If
			
	If p_annexitemformula.LastModifiedBy IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("LastModifiedBy = {0}", _db.BuildParameterName("LastModifiedBy"))
	End If
			
	If p_annexitemformula.LastModifiedOn IsNot Nothing Then
			
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
			
		sql.AppendFormat("LastModifiedOn = {0}", _db.BuildParameterName("LastModifiedOn"))
	End If
			
	If sql.Length = 0 Then
		Return 0
	End If

	If String.IsNullOrEmpty(criteria) Then
		sql.AppendFormat("  where  AnnexItemFormulaId = {0}", _db.BuildParameterName("AnnexItemFormulaId"))
	Else
		sql.AppendFormat(" where {0}", criteria)
	End If
			
	sql.Insert(0, "update p_AnnexItemFormula set ")
			
	_dbcmd = _db.GetSqlStringCommand(sql.ToString())
			
	If p_annexitemformula.AnnexId IsNot Nothing Then
		 If p_annexitemformula.AnnexId.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("AnnexId"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("AnnexId"), DbType.Int32, p_annexitemformula.AnnexId)
		End If
	 End If
				
	If p_annexitemformula.ColHeadingId IsNot Nothing Then
		 If p_annexitemformula.ColHeadingId.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("ColHeadingId"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("ColHeadingId"), DbType.Int32, p_annexitemformula.ColHeadingId)
		End If
	 End If
				
	If p_annexitemformula.SchemeContributorId IsNot Nothing Then
		 If p_annexitemformula.SchemeContributorId.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("SchemeContributorId"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("SchemeContributorId"), DbType.Int32, p_annexitemformula.SchemeContributorId)
		End If
	 End If
				
	If p_annexitemformula.CoefficientItemId IsNot Nothing Then
		 If p_annexitemformula.CoefficientItemId.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("CoefficientItemId"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("CoefficientItemId"), DbType.Int32, p_annexitemformula.CoefficientItemId)
		End If
	 End If
				
	If p_annexitemformula.ChildAnnexId IsNot Nothing Then
		 If p_annexitemformula.ChildAnnexId.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildAnnexId"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildAnnexId"), DbType.Int32, p_annexitemformula.ChildAnnexId)
		End If
	 End If
				
	If p_annexitemformula.ChildColHeadingId IsNot Nothing Then
		 If p_annexitemformula.ChildColHeadingId.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildColHeadingId"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildColHeadingId"), DbType.Int32, p_annexitemformula.ChildColHeadingId)
		End If
	 End If
				
	If p_annexitemformula.ChildSchemeContributorId IsNot Nothing Then
		 If p_annexitemformula.ChildSchemeContributorId.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildSchemeContributorId"), DbType.Int32, p_annexitemformula.ChildSchemeContributorId)
		End If
	 End If
				
	If p_annexitemformula.ChildCoefficientItemId IsNot Nothing Then
		 If p_annexitemformula.ChildCoefficientItemId.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildCoefficientItemId"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("ChildCoefficientItemId"), DbType.Int32, p_annexitemformula.ChildCoefficientItemId)
		End If
	 End If
				
	If p_annexitemformula.ConstantValue IsNot Nothing Then
		 If p_annexitemformula.ConstantValue.Value = Decimal.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("ConstantValue"), DbType.Decimal, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("ConstantValue"), DbType.Decimal, p_annexitemformula.ConstantValue)
		End If
	 End If
				
	If p_annexitemformula.OperatorId IsNot Nothing Then
		 If p_annexitemformula.OperatorId.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("OperatorId"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("OperatorId"), DbType.Int32, p_annexitemformula.OperatorId)
		End If
	 End If
				
	If p_annexitemformula.SeqNo IsNot Nothing Then
		 If p_annexitemformula.SeqNo.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("SeqNo"), DbType.Int32, p_annexitemformula.SeqNo)
		End If
	 End If
				
	If p_annexitemformula.Remarks IsNot Nothing Then
			_db.AddInParameter(_dbcmd, _db.BuildParameterName("Remarks"), DbType.String, p_annexitemformula.Remarks)
	 End If
				
	If p_annexitemformula.Status IsNot Nothing Then
		 If p_annexitemformula.Status.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("Status"), DbType.Int32, p_annexitemformula.Status)
		End If
	 End If
				
	If p_annexitemformula.CreatedBy IsNot Nothing Then
		 If p_annexitemformula.CreatedBy.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, p_annexitemformula.CreatedBy)
		End If
	 End If
				
	If p_annexitemformula.CreatedOn IsNot Nothing Then
		 If p_annexitemformula.CreatedOn.Value = DateTime.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, p_annexitemformula.CreatedOn)
		End If
	 End If
				
	If p_annexitemformula.LastModifiedBy IsNot Nothing Then
		 If p_annexitemformula.LastModifiedBy.Value = Int32.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_annexitemformula.LastModifiedBy)
		End If
	 End If
				
	If p_annexitemformula.LastModifiedOn IsNot Nothing Then
		 If p_annexitemformula.LastModifiedOn.Value = DateTime.MinValue Then
			 _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
		 Else
			  _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_annexitemformula.LastModifiedOn)
		End If
	 End If			
	If String.IsNullOrEmpty(criteria) Then
     _db.AddInParameter(_dbcmd, _db.BuildParameterName("AnnexItemFormulaId"), DbType.Int32, p_annexitemformula.AnnexItemFormulaId)
 	 End If
		
		Try
			If transaction Is Nothing Then
			 _result = _db.ExecuteNonQuery(_dbcmd)
			Else
			 _result = _db.ExecuteNonQuery(_dbcmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
		 	 	If _dbcmd.Connection IsNot Nothing AndAlso _dbcmd.Connection.State = ConnectionState.Open Then
		 	 		_dbcmd.Connection.Close()
		 	 	End If
		 	 End If
		End Try
		
		Return _result
	
	End Function
	
#End Region

#Region "Delete Methods..."
''' <summary>
''' This method Deletes a record from the p_AnnexItemFormula table.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>					
Public Shared Function Delete(ByVal p_annexitemformula As p_AnnexItemFormula) As Integer
	Return Delete(p_annexitemformula, Nothing, Nothing, String.Empty)
End Function
''' <summary>
''' This method Deletes a record from the p_AnnexItemFormula table
''' using the Transaction object provided.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
''' <param name="transaction">A reference to a Transaction object to be used.</param>							
Public Shared Function Delete(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal transaction As DbTransaction) As Integer
	Return Delete(p_annexitemformula, Nothing, transaction, String.Empty)
End Function
''' <summary>
''' This method Deletes a record from the p_AnnexItemFormula table
''' using the Transaction and Connection String provided.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>
''' <param name="transaction">A reference to a Transaction object to be used.</param>							
Public Shared Function Delete(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
	Return Delete(p_annexitemformula, Nothing, transaction, connectionStringName)
End Function
''' <summary>
''' This method Deletes a record from the p_AnnexItemFormula table based on a custom criteria.
''' </summary>
''' <param name="criteria">A criteria string for delete.</param>							
Public Shared Function Delete(ByVal criteria As String) As Integer
	Return Delete(Nothing, criteria, Nothing, String.Empty)
End Function
''' <summary>
''' This method Deletes a record from the p_AnnexItemFormula table based on a custom criteria.
''' </summary>
''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>
''' <param name="criteria">A criteria string for delete.</param>							
Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
	Return Delete(Nothing, criteria, Nothing, connectionStringName)
End Function
''' <summary>
''' This method Deletes a record from the p_AnnexItemFormula table based on a custom criteria
''' using the Transaction Object Provided.
''' </summary>
''' <param name="criteria">A criteria string for delete.</param>
''' <param name="transaction">A reference to a Transaction object to be used.</param>							
Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function
''' <summary>
''' This method Deletes a record from the p_AnnexItemFormula table based on a custom criteria
''' using the Transaction Object and Connection String provided.
''' </summary>
''' <param name="p_annexitemformula">A reference to a p_AnnexItemFormula object.</param>
''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>
''' <param name="criteria">A criteria string for delete.</param>
''' <param name="transaction">A reference to a Transaction object to be used.</param>							
Public Shared Function Delete(ByVal p_annexitemformula As p_AnnexItemFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			
	Dim _db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		_db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
	Else
		_db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
			
	Dim _dbcmd As DbCommand
	Dim _result As Integer
			
	Dim sql As StringBuilder = New StringBuilder()
	sql.AppendFormat("delete from p_AnnexItemFormula")
			
	If String.IsNullOrEmpty(criteria) Then
		sql.AppendFormat(" where AnnexItemFormulaId =  {0}", _db.BuildParameterName("AnnexItemFormulaId"))
	Else
		sql.AppendFormat(" where {0}", criteria)
	End If
			
	_dbcmd = _db.GetSqlStringCommand(sql.ToString())	
	If String.IsNullOrEmpty(criteria) Then
	_db.AddInParameter(_dbcmd, _db.BuildParameterName("AnnexItemFormulaId"), DbType.Int32, p_annexitemformula.AnnexItemFormulaId)
	End If
	Try
		If transaction Is Nothing Then
		_result = _db.ExecuteNonQuery(_dbcmd)
		Else
		_result = _db.ExecuteNonQuery(_dbcmd, transaction)
		End If
	Catch ex As Exception
		Throw ex
	Finally
	If transaction Is Nothing Then
	 	 	If _dbcmd.Connection IsNot Nothing AndAlso _dbcmd.Connection.State = ConnectionState.Open  Then
	 	 		_dbcmd.Connection.Close()
	 	 	End If
	 	End If
	End Try
		
	Return _result
End Function
#End Region

#Region "Select Methods..."
''' <summary>
''' This method retrieves a record from the p_AnnexItemFormula table based on a custom criteria
''' </summary>
''' <param name="criteria">A criteria string for Select.</param>
''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>
Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_AnnexItemFormula)
	Dim sql As String = "select * from p_AnnexItemFormula"
	If Not String.IsNullOrEmpty(criteria) Then
	  sql = sql & " where " & criteria
	End If
		
	Dim _db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
	  _db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
	Else
	  _db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
			
	Dim dataReader As DbDataReader = Nothing
			
	Try
		dataReader = CType(_db.ExecuteReader(CommandType.Text, sql), DbDataReader)
		Return BuildList(dataReader)
	Catch exception As Exception
		Throw exception
	Finally
		If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
		dataReader.Close()
		End If
	End Try
End Function
''' <summary>
''' This method retrieves all records from the p_AnnexItemFormula table.
''' </summary> 
''' <returns>Returns a List of p_AnnexItemFormula objects.</returns> 
Public Shared Function Retrieve() As List(Of p_AnnexItemFormula)
	Return Retrieve(String.Empty, String.Empty)
End Function
''' <summary>
''' This method retrieves a record from the p_AnnexItemFormula table based on a custom criteria
''' </summary> 
''' <param name="criteria">A criteria string for Select.</param>
''' <returns>Returns a List of p_AnnexItemFormula objects.</returns> 
Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_AnnexItemFormula)
	Return Retrieve(criteria, String.Empty)
End Function

''' <summary>
''' This method retrieves a record from the p_AnnexItemFormula table based on primary key
''' </summary>
''' <param name="annexitemformulaid">A reference to AnnexItemFormulaId.</param>
''' <param name="connectionStringName">A reference to name of Connection string to be used.</param>
Public Shared Function RetrieveByKey(ByVal annexitemformulaid As Integer, ByVal connectionStringName As String) As p_AnnexItemFormula
	Dim result As List(Of p_AnnexItemFormula) = Retrieve(String.Format("AnnexItemFormulaId = {0}", annexitemformulaid), connectionStringName)
	
		If result.Count = 0 Then
			Return Nothing
		End If
		Return result(0)
End Function
''' <summary>
''' This method retrieves a record from the p_AnnexItemFormula table based on primary key
''' </summary>
''' <param name="annexitemformulaid">A reference to AnnexItemFormulaId.</param>
Public Shared Function RetrieveByKey(ByVal annexitemformulaid As Integer) As p_AnnexItemFormula
	Return RetrieveByKey(annexitemformulaid, String.Empty)
End Function
#End Region

#Region "Private Methods..."
	 Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_AnnexItemFormula)
        Dim results As List(Of p_AnnexItemFormula) = New List(Of p_AnnexItemFormula)		
			Dim p_annexitemformula As p_AnnexItemFormula
        Do While dataReader.Read()
			p_annexitemformula = New p_AnnexItemFormula()
            
		 	If Not IsDBNull(dataReader("AnnexItemFormulaId")) Then p_annexitemformula.AnnexItemFormulaId = CType(dataReader("AnnexItemFormulaId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("AnnexId")) Then p_annexitemformula.AnnexId = CType(dataReader("AnnexId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("ColHeadingId")) Then p_annexitemformula.ColHeadingId = CType(dataReader("ColHeadingId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("SchemeContributorId")) Then p_annexitemformula.SchemeContributorId = CType(dataReader("SchemeContributorId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("CoefficientItemId")) Then p_annexitemformula.CoefficientItemId = CType(dataReader("CoefficientItemId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("ChildAnnexId")) Then p_annexitemformula.ChildAnnexId = CType(dataReader("ChildAnnexId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("ChildColHeadingId")) Then p_annexitemformula.ChildColHeadingId = CType(dataReader("ChildColHeadingId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("ChildSchemeContributorId")) Then p_annexitemformula.ChildSchemeContributorId = CType(dataReader("ChildSchemeContributorId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("ChildCoefficientItemId")) Then p_annexitemformula.ChildCoefficientItemId = CType(dataReader("ChildCoefficientItemId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("ConstantValue")) Then p_annexitemformula.ConstantValue = CType(dataReader("ConstantValue"), Decimal)			 
            
		 	If Not IsDBNull(dataReader("OperatorId")) Then p_annexitemformula.OperatorId = CType(dataReader("OperatorId"), Int32)			 
            
		 	If Not IsDBNull(dataReader("SeqNo")) Then p_annexitemformula.SeqNo = CType(dataReader("SeqNo"), Int32)			 
            
		 	If Not IsDBNull(dataReader("Remarks")) Then p_annexitemformula.Remarks = CType(dataReader("Remarks"), String)			 
            
		 	If Not IsDBNull(dataReader("Status")) Then p_annexitemformula.Status = CType(dataReader("Status"), Int32)			 
            
		 	If Not IsDBNull(dataReader("CreatedBy")) Then p_annexitemformula.CreatedBy = CType(dataReader("CreatedBy"), Int32)			 
            
		 	If Not IsDBNull(dataReader("CreatedOn")) Then p_annexitemformula.CreatedOn = CType(dataReader("CreatedOn"), DateTime)			 
            
		 	If Not IsDBNull(dataReader("LastModifiedBy")) Then p_annexitemformula.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)			 
            
		 	If Not IsDBNull(dataReader("LastModifiedOn")) Then p_annexitemformula.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)			 
            	
			results.Add(p_annexitemformula)
        Loop
        Return results
    End Function
#End Region

#Region "ToDataTable"
	''' <summary>
	''' This method uses reflection to convert a List of P_AnnexItemFormula type objects to a DataTable.
	''' </summary>
	''' <param name="p_annexitemformulaList">A List of P_AnnexItemFormula objects.</param>
	Public Shared Function  ToDataTable(ByVal p_annexitemformulaList As List(Of p_AnnexItemFormula)) As System.Data.DataTable
		If p_annexitemformulaList.Count = 0 Then
		Return Nothing
		End If
		
		Dim propertiesArray As System.Reflection.PropertyInfo()  = p_annexitemformulaList(0).GetType().GetProperties()		
		Dim p_annexitemformulaTable As DataTable = New DataTable()			
		Dim i As Integer = 0
		Do While i < propertiesArray.Length
			Dim prop As System.Reflection.PropertyInfo = propertiesArray(i)
			If prop.PropertyType.IsGenericType Then						
				p_annexitemformulaTable.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", String.Empty).Replace("]", String.Empty), False, True)))
			Else			
				p_annexitemformulaTable.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))			
			End If			
		i += 1
		Loop

		i = 0
		Do While i < p_annexitemformulaList.Count
			Dim p_annexitemformula As p_AnnexItemFormula = p_annexitemformulaList(i)						
			Dim p_annexitemformulaRow As DataRow = p_annexitemformulaTable.NewRow()									
			For Each prop As System.Reflection.PropertyInfo In propertiesArray										
				If prop.GetValue(p_annexitemformula, Nothing) Is Nothing Then					
					p_annexitemformulaRow(prop.Name) = DBNull.Value
				Else					
					p_annexitemformulaRow(prop.Name) = prop.GetValue(p_annexitemformula, Nothing)
				End If
			Next			
			p_annexitemformulaTable.Rows.Add(p_annexitemformulaRow)
			i += 1
		Loop

		Return p_annexitemformulaTable
	End Function	 
#End Region

#Region "ToListOfObjects"
	''' <summary>
	''' This method uses reflection to convert DataTable to a List of P_AnnexItemFormula type objects.
	''' </summary>
	''' <param name="dt">A DataTable.</param>
	Public Shared Function ToListOfObjects(ByVal dt As System.Data.DataTable) As List(Of p_AnnexItemFormula)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		
		Dim p_annexitemformulaList As List(Of p_AnnexItemFormula) = New List(Of p_AnnexItemFormula)
		Dim p_annexitemformula As p_AnnexItemFormula = New p_AnnexItemFormula()
		Dim properties As System.Reflection.PropertyInfo() = p_annexitemformula.GetType().GetProperties()	
			
		For Each dr As DataRow In dt.Rows						
			p_annexitemformula = New p_AnnexItemFormula()			
			For Each propertyInfo As System.Reflection.PropertyInfo In properties									
				If dr(propertyInfo.Name) Is DBNull.Value Then
					propertyInfo.SetValue(p_annexitemformula,  Nothing, Nothing)
				Else
					propertyInfo.SetValue(p_annexitemformula, dr(propertyInfo.Name), Nothing) 
				End If					
			Next
			p_annexitemformulaList.Add(p_annexitemformula)			
		Next
			
		p_annexitemformula = Nothing
		properties = Nothing
		Return p_annexitemformulaList
	End Function
#End Region

End Class
End Namespace
