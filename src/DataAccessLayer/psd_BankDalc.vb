Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer


		#Region "psd_BankDalc"
		''' <summary>
		''' This class is used as DALC class for the BO or Entity psd_Bank.
		''' </summary>
		''' 
		Public Class psd_BankDalc

			#Region "Save Methods"
			''' <summary>
			''' Insert method without transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be inserted.
			''' </para>
			''' </param>
			''' <example>
			''' Insert method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Insert ( psd_bank );
			''' </code>	
			''' Above code is for inserting psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Insert ( psd_bank ).
			''' </example>
			Public Shared Sub Insert(psd_bank As psd_Bank)

				Dim result As Integer = 0
				Insert(psd_bank, Nothing, String.Empty, result)

			End Sub
			''' <summary>
			''' Insert method without transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be inserted.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <example>
			''' Insert method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Insert ( psd_bank, "connectionStringName" );
			''' </code>	
			''' Above code is for inserting psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Insert ( psd_bank, "connectionStringName" ).
			''' </example>
			Public Shared Sub Insert(psd_bank As psd_Bank, connectionStringName As String)

				Dim result As Integer = 0
				Insert(psd_bank, Nothing, connectionStringName, result)

			End Sub
			''' <summary>
			''' Insert method without transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be inserted.
			''' </para>
			''' </param>
			''' <param name="BankId" type="System.Int32">
			''' <para>
			''' BankId, returns integer value .
			''' </para>
			''' </param>
			''' <example>
			''' Insert method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Insert ( psd_bank, BankId );
			''' </code>	
			''' Above code is for inserting psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Insert ( psd_bank, BankId ).
			''' </example>
			Public Shared Sub Insert(psd_bank As psd_Bank, ByRef BankId As Integer)

				Insert(psd_bank, Nothing, String.Empty, BankId)

			End Sub
			''' <summary>
			''' Insert method without transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be inserted.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <param name="BankId" type="System.Int32">
			''' <para>
			''' BankId, returns integer value .
			''' </para>
			''' </param>
			''' <example>
			''' Insert method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Insert ( psd_bank, "connectionStringName", BankId );
			''' </code>	
			''' Above code is for inserting psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Insert ( psd_bank, "connectionStringName", BankId ).
			''' </example>
			Public Shared Sub Insert(psd_bank As psd_Bank, connectionStringName As String, ByRef BankId As Integer)

				Insert(psd_bank, Nothing, connectionStringName, BankId)

			End Sub
			''' <summary>
			''' Insert method with transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be inserted.
			''' </para>
			''' </param>
			''' <param name="BankId" type="System.Int32">
			''' <para>
			''' BankId, returns integer value .
			''' </para>
			''' </param>
			''' <example>
			''' Insert method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Insert ( psd_bank, transactionManager.Transaction, BankId );
			''' </code>	
			''' Above code is for inserting psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Insert ( psd_bank, transactionManager.Transaction, BankId ).
			''' </example>
			Public Shared Sub Insert(psd_bank As psd_Bank, transaction As DbTransaction, ByRef BankId As Integer)

				Insert(psd_bank, transaction, String.Empty, BankId)

			End Sub
			''' <summary>
			''' Insert method with transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be inserted.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <example>
			''' Insert method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Insert ( psd_bank, transactionManager.Transaction, "connectionStringName" );
			''' </code>	
			''' Above code is for inserting psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Insert ( psd_bank, transactionManager.Transaction, "connectionStringName" ).
			''' </example>
			Public Shared Sub Insert(psd_bank As psd_Bank, transaction As DbTransaction, connectionStringName As String)

				Dim result As Integer = 0
				Insert(psd_bank, transaction, connectionStringName, result)

			End Sub
			''' <summary>
			''' Insert method with transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be inserted.
			''' </para>
			''' </param>
			''' <example>
			''' Insert method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Insert ( psd_bank, transactionManager.Transaction )
			''' </code>	
			''' Above code is for inserting psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Insert ( psd_bank, transactionManager.Transaction ).
			''' </example>
			Public Shared Sub Insert(psd_bank As psd_Bank, transaction As DbTransaction)

				Dim result As Integer = 0
				Insert(psd_bank, transaction, String.Empty, result)

			End Sub
			''' <summary>
			''' Insert method with transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be inserted.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <param name="BankId" type="System.Int32">
			''' <para>
			''' BankId, returns integer value .
			''' </para>
			''' </param>
			''' <example>
			''' Insert method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Insert ( psd_bank, transactionManager.Transaction, "connectionStringName", BankId );
			''' </code>	
			''' Above code is for inserting psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Insert ( psd_bank, transactionManager.Transaction, "connectionStringName", BankId ).
			''' </example>
			Public Shared Sub Insert(psd_bank As psd_Bank, transaction As DbTransaction, connectionStringName As String, ByRef BankId As Integer)

				Dim db As Database

				If (String.IsNullOrEmpty(connectionStringName)) Then

					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else

					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

				Dim cmd As DbCommand
				Dim obj As Object

				Dim sqlQuery As New StringBuilder()
				sqlQuery.Append("insert into psd_Bank(")
				sqlQuery.Append("[BankCode], [BankName], [CompanyType], [Address1], [Address2], [Address3], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
				sqlQuery.Append(") values( ")
				sqlQuery.AppendFormat("{0}", db.BuildParameterName("BankCode"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("BankName"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CompanyType"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Address1"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Address2"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Address3"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
				sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
				sqlQuery.Append(")")
				sqlQuery.Append(" select scope_identity()")

				cmd = db.GetSqlStringCommand(sqlQuery.ToString())

				If Not (psd_bank.BankCode Is Nothing) Then
					obj = psd_bank.BankCode
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("BankCode"), DbType.String, obj)
				If Not (psd_bank.BankName Is Nothing) Then
					obj = psd_bank.BankName
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("BankName"), DbType.String, obj)
				If psd_bank.CompanyType.HasValue Then
					obj = psd_bank.CompanyType
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("CompanyType"), DbType.Int32, obj)
				If Not (psd_bank.Address1 Is Nothing) Then
					obj = psd_bank.Address1
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("Address1"), DbType.String, obj)
				If Not (psd_bank.Address2 Is Nothing) Then
					obj = psd_bank.Address2
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("Address2"), DbType.String, obj)
				If Not (psd_bank.Address3 Is Nothing) Then
					obj = psd_bank.Address3
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("Address3"), DbType.String, obj)
				If psd_bank.CreatedBy.HasValue Then
					obj = psd_bank.CreatedBy
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
				If psd_bank.CreatedOn.HasValue AndAlso psd_bank.CreatedOn.Value <> DateTime.MinValue Then
					obj = psd_bank.CreatedOn
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
				If psd_bank.LastModifiedBy.HasValue Then
					obj = psd_bank.LastModifiedBy
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
				If psd_bank.LastModifiedOn.HasValue AndAlso psd_bank.LastModifiedOn.Value <> DateTime.MinValue Then
					obj = psd_bank.LastModifiedOn
				Else
					obj = DBNull.Value
				End If
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)

				Try
					If transaction Is Nothing Then
						BankId = CType(db.ExecuteScalar(cmd), System.Int32)
					Else
						BankId = CType(db.ExecuteScalar(cmd, transaction), System.Int32)
					End If
	
				Catch ex As Exception
					Throw ex
				Finally
					If (transaction Is Nothing) Then
						If (cmd.Connection IsNot Nothing) Then
							If (cmd.Connection.State = ConnectionState.Open) Then
								cmd.Connection.Close()
							End If
						End If
					End If
				End Try

			End Sub
			#End Region

			#Region "Update Methods"
			''' <summary>
			''' Update method without transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be Updated.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on the primary keys if exist, else it will fail.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Update method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Update ( psd_bank );
			''' </code>	
			''' Above code is for updating psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Update ( psd_bank ).
			''' </example>
			Public Shared Function Update(psd_bank As psd_Bank) As Integer

				Return Update(psd_bank, Nothing, Nothing, String.Empty)

			End Function
			''' <summary>
			''' Update method with transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be Updated.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on the primary keys if exist, else it will fail.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Update method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Update ( psd_bank, transactionManager.Transaction );
			''' </code>	
			''' Above code is for updating psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Update ( psd_bank, transactionManager.Transaction ).
			''' </example>
			Public Shared Function Update(psd_bank As psd_Bank, transaction As DbTransaction) As Integer

				Return Update(psd_bank, Nothing, transaction, String.Empty)

			End Function
			''' <summary>
			''' Update method with transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be Updated.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on the primary keys if exist, else it will fail.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Update method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Update ( psd_bank, transactionManager.Transaction, "connectionStringName" );
			''' </code>	
			''' Above code is for updating psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Update ( psd_bank, transactionManager.Transaction, "connectionStringName" ).
			''' </example>
			Public Shared Function Update(psd_bank As psd_Bank, transaction As DbTransaction, connectionStringName As String) As Integer

				Return Update(psd_bank, Nothing, transaction, connectionStringName)

			End Function
			''' <summary>
			''' Update method without transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be updated.
			''' </para>
			''' </param>
			''' <param name="criteria" type="System.String">
			''' <para>
			''' Criteria string for the Update.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on parameter criteria.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Update method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Update ( psd_bank, "Criteria" );
			''' </code>	
			''' Above code is for updating psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Update ( psd_bank, "Criteria" ).
			''' </example>
			Public Shared Function Update(psd_bank As psd_Bank, criteria As String) As Integer

				Return Update(psd_bank, criteria, Nothing, String.Empty)

			End Function
			''' <summary>
			''' Update method without transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be updated.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <param name="criteria" type="System.String">
			''' <para>
			''' Criteria string for the Update.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on parameter criteria.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Update method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Update ( psd_bank, "Criteria", "connectionStringName" );
			''' </code>	
			''' Above code is for updating psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Update ( psd_bank, "Criteria", "connectionStringName" ).
			''' </example>
			Public Shared Function Update(psd_bank As psd_Bank, criteria As String, connectionStringName As String) As Integer

				Return Update(psd_bank, criteria, Nothing, connectionStringName)

			End Function
			''' <summary>
			''' Update method with transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be updated.
			''' </para>
			''' </param>
			''' <param name="transaction" type="DbTransaction">
			''' <para>
			''' DbTransaction used for the update.
			''' </para>
			''' </param>
			''' <param name="criteria" type="System.String">
			''' <para>
			''' Criteria string for the Update.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on parameter criteria.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Update method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Update ( psd_bank, "Criteria", transactionManager.Transaction );
			''' </code>	
			''' Above code is for updating psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Update ( psd_bank, "Criteria", transactionManager.Transaction ).
			''' </example>
			Public Shared Function Update(psd_bank As psd_Bank, criteria As String, transaction As DbTransaction) As Integer

				Return Update(psd_bank, criteria, transaction, String.Empty)

			End Function
			''' <summary>
			''' Update method with transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be updated.
			''' </para>
			''' </param>
			''' <param name="transaction" type="DbTransaction">
			''' <para>
			''' DbTransaction used for the update.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <param name="criteria" type="System.String">
			''' <para>
			''' Criteria string for the Update.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on parameter criteria.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Update method is
			''' <code>
			'''	Dim psd_bank As New psd_Bank()
			'''	psd_bank.BankId = 
			'''	psd_bank.BankCode = 
			'''	psd_bank.BankName = 
			'''	psd_bank.CompanyType = 
			'''	psd_bank.Address1 = 
			'''	psd_bank.Address2 = 
			'''	psd_bank.Address3 = 
			'''	psd_bank.CreatedBy = 
			'''	psd_bank.CreatedOn = 
			'''	psd_bank.LastModifiedBy = 
			'''	psd_bank.LastModifiedOn = 
			'''	psd_bankDacl.Update ( psd_bank, "Criteria", transactionManager.Transaction, "connectionStringName" );
			''' </code>	
			''' Above code is for updating psd_Bank into database, which is implemented inside the 
			''' <c>psd_BankDalc</c>
			''' class as static method Update ( psd_bank, "Criteria", transactionManager.Transaction, "connectionStringName" ).
			''' </example>
			Public Shared Function Update(psd_bank As psd_Bank, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

				Dim db As Database

				If (String.IsNullOrEmpty(connectionStringName)) Then

					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else

					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

				Dim cmd As DbCommand

				'Check for an empty UPDATE
				Dim selParamString As StringBuilder = New StringBuilder()
				If (Not psd_bank.BankCode Is Nothing) Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("BankCode = {0}", db.BuildParameterName("BankCode"))

				End If
	
				If (Not psd_bank.BankName Is Nothing) Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("BankName = {0}", db.BuildParameterName("BankName"))

				End If
	
				If psd_bank.CompanyType.HasValue Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("CompanyType = {0}", db.BuildParameterName("CompanyType"))

				End If
	
				If (Not psd_bank.Address1 Is Nothing) Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("Address1 = {0}", db.BuildParameterName("Address1"))

				End If
	
				If (Not psd_bank.Address2 Is Nothing) Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("Address2 = {0}", db.BuildParameterName("Address2"))

				End If
	
				If (Not psd_bank.Address3 Is Nothing) Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("Address3 = {0}", db.BuildParameterName("Address3"))

				End If
	
				If psd_bank.CreatedBy.HasValue Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

				End If
	
				If psd_bank.CreatedOn.HasValue Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

				End If
	
				If psd_bank.LastModifiedBy.HasValue Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

				End If
	
				If psd_bank.LastModifiedOn.HasValue Then

					If (Not String.IsNullOrEmpty(selParamString.ToString())) Then
						selParamString.Append(", ")
					End If

					selParamString.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

				End If
	
				If selParamString.Length = 0 Then
					Return 0
				End If

				If String.IsNullOrEmpty(criteria) Then
					selParamString.AppendFormat("  where  BankId = {0}", db.BuildParameterName("BankId"))
				Else
					selParamString.AppendFormat(" where {0}", criteria)
				End If

				selParamString.Insert(0, "update psd_Bank set ")
				cmd = db.GetSqlStringCommand(selParamString.ToString())

				If (Not psd_bank.BankCode Is Nothing) Then
					db.AddInParameter(cmd, db.BuildParameterName("BankCode"), DbType.String, psd_bank.BankCode)
				End If
				If (Not psd_bank.BankName Is Nothing) Then
					db.AddInParameter(cmd, db.BuildParameterName("BankName"), DbType.String, psd_bank.BankName)
				End If
				If (psd_bank.CompanyType.HasValue) Then

					If (psd_bank.CompanyType.Value = Int32.MinValue) Then
						db.AddInParameter(cmd, db.BuildParameterName("CompanyType"), DbType.Int32, DBNull.Value)
					Else
						db.AddInParameter(cmd, db.BuildParameterName("CompanyType"), DbType.Int32, psd_bank.CompanyType)
					End If

				End If
				If (Not psd_bank.Address1 Is Nothing) Then
					db.AddInParameter(cmd, db.BuildParameterName("Address1"), DbType.String, psd_bank.Address1)
				End If
				If (Not psd_bank.Address2 Is Nothing) Then
					db.AddInParameter(cmd, db.BuildParameterName("Address2"), DbType.String, psd_bank.Address2)
				End If
				If (Not psd_bank.Address3 Is Nothing) Then
					db.AddInParameter(cmd, db.BuildParameterName("Address3"), DbType.String, psd_bank.Address3)
				End If
				If (psd_bank.CreatedBy.HasValue) Then

					If (psd_bank.CreatedBy.Value = Int32.MinValue) Then
						db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
					Else
						db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, psd_bank.CreatedBy)
					End If

				End If
				If (psd_bank.CreatedOn.HasValue) Then

					If (psd_bank.CreatedOn.Value = DateTime.MinValue) Then
						db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
					Else
						db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, psd_bank.CreatedOn)
					End If

				End If
				If (psd_bank.LastModifiedBy.HasValue) Then

					If (psd_bank.LastModifiedBy.Value = Int32.MinValue) Then
						db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
					Else
						db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, psd_bank.LastModifiedBy)
					End If

				End If
				If (psd_bank.LastModifiedOn.HasValue) Then

					If (psd_bank.LastModifiedOn.Value = DateTime.MinValue) Then
						db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
					Else
						db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, psd_bank.LastModifiedOn)
					End If

				End If
				If String.IsNullOrEmpty(criteria) Then
					db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, psd_bank.BankId)
				End If

				Try

					If (transaction Is Nothing) Then
						Return db.ExecuteNonQuery(cmd)
					Else
						Return db.ExecuteNonQuery(cmd, transaction)
					End If

				Catch ex As Exception
					Throw ex
				Finally
					If (transaction Is Nothing) Then
						If (cmd.Connection IsNot Nothing) Then
							If (cmd.Connection.State = ConnectionState.Open) Then
								cmd.Connection.Close()
							End If
						End If
					End If
				End Try

			End Function
			#End Region

			#Region "Delete Methods"
			''' <summary>
			''' Delete method without transactions.
			''' </summary>
			''' <remarks>
			''' This method works on the primary keys if exist, else it will fail.
			''' </remarks>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be Deleted.
			''' </para>
			''' </param>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Delete method is
			''' <code>
			'''	psd_BankPks psd_bankPks = new psd_BankPks();
			'''	psd_bankPks.BankId = "";
			'''	psd_bankDalc.Delete ( psd_bankPks );
			''' </code>
			''' Above code is for deleting a psd_Bank from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' Static method Delete( psd_bankPks ).
			''' </example>
			Public Shared Function Delete(psd_bank As psd_Bank) As Integer

				Return Delete(psd_bank, Nothing, Nothing, String.Empty)

			End Function
			''' <summary>
			''' Delete method with transactions.
			''' </summary>
			''' <remarks>
			''' This method works on the primary keys if exist, else it will fail.
			''' </remarks>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be Deleted.
			''' </para>
			''' </param>
			''' <param name="transaction" type="DbTransaction">
			''' <para>
			''' DbTransaction used for the deletion.
			''' </para>
			''' </param>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Delete method is
			''' <code>
			'''	psd_BankPks psd_bankPks = new psd_BankPks();
			'''	psd_bankPks.BankId = "";
			'''	psd_bankDalc.Delete ( psd_bankPks, transactionManager.Transaction );
			''' </code>
			''' Above code is for deleting a psd_Bank from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' Static method Delete( psd_bankPks, transactionManager.Transaction ).
			''' </example>
			Public Shared Function Delete(psd_bank As psd_Bank, transaction As DbTransaction) As Integer

				Return Delete(psd_bank, Nothing, transaction, String.Empty)

			End Function
			''' <summary>
			''' Delete method with transactions.
			''' </summary>
			''' <remarks>
			''' This method works on the primary keys if exist, else it will fail.
			''' </remarks>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be Deleted.
			''' </para>
			''' </param>
			''' <param name="transaction" type="DbTransaction">
			''' <para>
			''' DbTransaction used for the deletion.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Delete method is
			''' <code>
			'''	psd_BankPks psd_bankPks = new psd_BankPks();
			'''	psd_bankPks.BankId = "";
			'''	psd_bankDalc.Delete ( psd_bankPks, transactionManager.Transaction, "connectionStringName" );
			''' </code>
			''' Above code is for deleting a psd_Bank from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' Static method Delete( psd_bankPks, transactionManager.Transaction, "connectionStringName" ).
			''' </example>
			Public Shared Function Delete(psd_bank As psd_Bank, transaction As DbTransaction, connectionStringName As String) As Integer

				Return Delete(psd_bank, Nothing, transaction, connectionStringName)

			End Function
			''' <summary>
			''' Delete method without transactions.
			''' </summary>
			''' <param name="criteria" type="System.String">
			''' <para>
			''' Criteria string for Delete.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on parameter criteria.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Delete method is
			''' <code>
			'''	psd_bankDalc.Delete ( "Criteria" );
			''' </code>
			''' Above code is for deleting a psd_Bank from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' Static method Delete( "Criteria" ).
			''' </example>
			Public Shared Function Delete(criteria As String) As Integer

				Return Delete(Nothing, criteria, Nothing, String.Empty)

			End Function
			''' <summary>
			''' Delete method without transactions.
			''' </summary>
			''' <param name="criteria" type="System.String">
			''' <para>
			''' Criteria string for Delete.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on parameter criteria.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Delete method is
			''' <code>
			'''	psd_bankDalc.Delete ( "Criteria", "connectionStringName" );
			''' </code>
			''' Above code is for deleting a psd_Bank from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' Static method Delete( "Criteria", "connectionStringName" ).
			''' </example>
			Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

				Return Delete(Nothing, criteria, Nothing, connectionStringName)

			End Function
			''' <summary>
			''' Delete method with transactions.
			''' </summary>
			''' <param name="criteria" type="System.String">
			''' <para>
			''' Criteria string for Delete.
			''' </para>
			''' </param>
			''' <param name="transaction" type="DbTransaction">
			''' <para>
			''' DbTransaction used for the Delete.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on parameter criteria.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Delete method is
			''' <code>
			'''	psd_bankDalc.Delete ( "Criteria", transactionManager.Transaction );
			''' </code>
			''' Above code is for deleting a psd_Bank from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' Static method Delete( "Criteria", transactionManager.Transaction ).
			''' </example>
			Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

				Return Delete(Nothing, criteria, transaction, String.Empty)

			End Function
			''' <summary>
			''' Delete method with transactions.
			''' </summary>
			''' <param name="psd_bank" type="psd_Bank">
			''' <para>
			''' <paramref ref="psd_Bank">psd_Bank object</paramref> to be Deleted.
			''' </para>
			''' </param>
			''' <param name="criteria" type="System.String">
			''' <para>
			''' Criteria string for Delete.
			''' </para>
			''' </param>
			''' <param name="transaction" type="DbTransaction">
			''' <para>
			''' DbTransaction used for the Delete.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method works on parameter criteria.
			''' </remarks>
			''' <returns>
			''' Number of rows affected.
			''' </returns>
			''' <example>
			''' Delete method is
			''' <code>
			'''	psd_bankDalc.Delete ( psd_bank, "Criteria", transactionManager.Transaction, "connectionStringName" );
			''' </code>
			''' Above code is for deleting a psd_Bank from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' Static method Delete( psd_bank, "Criteria", transactionManager.Transaction, "connectionStringName" ).
			''' </example>
			Public Shared Function Delete(psd_bank As psd_Bank, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

				Dim db As Database

				If (String.IsNullOrEmpty(connectionStringName)) Then

					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else

					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

				Dim cmd As DbCommand
				Dim sqlQuery As StringBuilder = New StringBuilder()

				sqlQuery.AppendFormat("delete from psd_Bank")


				If String.IsNullOrEmpty(criteria) Then
					sqlQuery.AppendFormat(" where BankId =  {0}", db.BuildParameterName("BankId"))
				Else
					sqlQuery.AppendFormat(" where {0}", criteria)
				End If

				cmd = db.GetSqlStringCommand(sqlQuery.ToString())

				If String.IsNullOrEmpty(criteria) Then
					db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, psd_bank.BankId)
				End If
				Try
					If (transaction Is Nothing) Then
						Return db.ExecuteNonQuery(cmd)
					Else
						Return db.ExecuteNonQuery(cmd, transaction)
					End If

				Catch ex As Exception
					Throw ex
				Finally
					If (transaction Is Nothing) Then
						If (cmd.Connection IsNot Nothing) Then
							If (cmd.Connection.State = ConnectionState.Open) Then
								cmd.Connection.Close()
							End If
						End If
					End If
				End Try

			End Function
			#End Region

			#Region "Select Methods"
			''' <summary>
			''' Retrieve method is used to retrieve records from the psd_Bank table.
			''' </summary>
			''' <param name="criteria" type="System.String">
			''' <paramref ref="criteria">Sql Criteria string</paramref> used to retrieve records.
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <remarks>
			''' This method uses the Sql Criteria string to retrieve records from database. Stored Procedures are not used.
			''' </remarks>
			''' <returns>
			''' Returns List of <c>psd_Bank entities</c>.
			''' </returns>
			''' <example>
			''' Retrieve method is
			''' <code>
			'''	List&lt;psd_Bank&gt; list = psd_bankDalc.Retrieve ( "Criteria", "connectionStringName" );
			''' </code>
			''' Above code is for retrieving records  of the psd_Bank primary key from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' static method Retrieve ( "Criteria", "connectionStringName" ).
			''' </example>
			Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of psd_Bank)

				Dim sqlquery As String = "select * from psd_Bank"
				If Not String.IsNullOrEmpty(criteria) Then
					sqlquery = sqlquery + " where " + criteria
				End If

				Dim db As Database
				If (String.IsNullOrEmpty(connectionStringName)) Then
					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

				Dim dataReader As IDataReader = Nothing
  
				Try
					dataReader = CType(db.ExecuteReader(CommandType.Text, sqlquery), IDataReader)
					Return BuildList(dataReader)

				Catch ex As Exception
					Throw ex
				Finally
					If (Not dataReader Is Nothing) Then
						If (Not dataReader.IsClosed) Then
							dataReader.Close()
						End If
					End If
				End Try

			End Function

			''' <summary>
			''' Retrieve method is used to retrieve all the records from the psd_Bank table.
			''' </summary>
			''' <remarks>
			''' This method uses the default Sql Criteria string to retrieve all records from database. Stored Procedures are not used.
			''' </remarks>
			''' <returns>
			''' Returns List of <c>psd_Bank entities</c>.
			''' </returns>
			''' <example>
			''' Retrieve method is
			''' <code>
			'''	List&lt;psd_Bank&gt; list = psd_bankDalc.Retrieve();
			''' </code>
			''' Above code is for retrieving all records from the psd_Bank table from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' static method Retrieve ().
			''' </example>		
			Public Shared Function Retrieve() As List(Of psd_Bank)

				Return Retrieve(String.Empty, String.Empty)

			End Function
			''' <summary>
			''' Retrieve method is used to retrieve records from the psd_Bank table.
			''' </summary>
			''' <param name="criteria" type="System.String">
			''' <paramref ref="criteria">Sql Criteria string</paramref> used to retrieve records.
			''' </param>
			''' <remarks>
			''' This method uses the Sql Criteria string to retrieve records from database. Stored Procedures are not used.
			''' </remarks>
			''' <returns>
			''' Returns List of <c>psd_Bank entities</c>.
			''' </returns>
			''' <example>
			''' Retrieve method is
			''' <code>
			'''	List&lt;psd_Bank&gt; list = psd_bankDalc.Retrieve ( "Criteria" );
			''' </code>
			''' Above code is for retrieving records from the psd_Bank primary key from database, which is implemented inside the
			''' <c>psd_BankDalc</c> class as
			''' static method Retrieve ( "Criteria" ).
			''' </example>
			Public Shared Function Retrieve(criteria As String) As List(Of psd_Bank)

				Return Retrieve(criteria, String.Empty)

			End Function
			''' <summary>
			''' Returns records from the table calling a Object method.
			''' </summary>
			''' <param name="bankid" type="System.Int32">
			''' <para>
			''' BankId, will retrieve records.
			''' </para>
			''' </param>
			''' <param name="connectionStringName" type="System.String">
			''' <para>
			''' Connection string name of connection to be used, is passed as parameter.
			''' </para>
			''' </param>
			''' <returns>
			''' Returns the <c>psd_Bank entity</c> object.
			''' </returns>
			Public Shared Function RetrieveByKey(bankid As Integer, connectionStringName As String) As psd_Bank

				Dim sqlquery As String = String.Format("BankId = {0}", bankid, connectionStringName)
				Dim vals As List(Of psd_Bank) = Retrieve(sqlquery, connectionStringName)
				If vals.Count = 0 Then
					Return Nothing
				Else
					Return vals(0)
				End If

			End Function

			''' <summary>
			''' Returns records from the table calling a Object method.
			''' </summary>
			''' <param name="bankid" type="System.Int32">
			''' <para>
			''' BankId, will retrieve records.
			''' </para>
			''' </param>
			''' <returns>
			''' Returns the <c>psd_Bank entity</c> object.
			''' </returns>
			Public Shared Function RetrieveByKey(bankid As Integer) As psd_Bank

				Return RetrieveByKey(bankid, String.Empty)

			End Function
			''' <summary>
			''' This method builds the list of the records.
			''' </summary>
			''' <param name="dataReader" type="System.Data.IDataReader">
			''' <para>
			''' It takes the IDataReader object as parameter.
			''' </para>
			''' </param>
			''' <returns>
			''' It returns List of <c>psd_Bank entities</c>.
			''' </returns>
			Private Shared Function BuildList(dataReader As IDataReader) As List(Of psd_Bank)

				Dim psd_bankList As New List(Of psd_Bank)()
				Dim psd_bank As psd_Bank

				While (dataReader.Read())

					psd_bank = New psd_Bank()
					If Not IsDBNull(dataReader("BankId")) Then
						psd_bank.BankId = CType(dataReader("BankId"), System.Int32)
					End If
					If Not IsDBNull(dataReader("BankCode")) Then
						psd_bank.BankCode = CType(dataReader("BankCode"), System.String)
					End If
					If Not IsDBNull(dataReader("BankName")) Then
						psd_bank.BankName = CType(dataReader("BankName"), System.String)
					End If
					If Not IsDBNull(dataReader("CompanyType")) Then
						psd_bank.CompanyType = CType(dataReader("CompanyType"), System.Int32)
					End If
					If Not IsDBNull(dataReader("Address1")) Then
						psd_bank.Address1 = CType(dataReader("Address1"), System.String)
					End If
					If Not IsDBNull(dataReader("Address2")) Then
						psd_bank.Address2 = CType(dataReader("Address2"), System.String)
					End If
					If Not IsDBNull(dataReader("Address3")) Then
						psd_bank.Address3 = CType(dataReader("Address3"), System.String)
					End If
					If Not IsDBNull(dataReader("CreatedBy")) Then
						psd_bank.CreatedBy = CType(dataReader("CreatedBy"), System.Int32)
					End If
					If Not IsDBNull(dataReader("CreatedOn")) Then
						psd_bank.CreatedOn = CType(dataReader("CreatedOn"), System.DateTime)
					End If
					If Not IsDBNull(dataReader("LastModifiedBy")) Then
						psd_bank.LastModifiedBy = CType(dataReader("LastModifiedBy"), System.Int32)
					End If
					If Not IsDBNull(dataReader("LastModifiedOn")) Then
						psd_bank.LastModifiedOn = CType(dataReader("LastModifiedOn"), System.DateTime)
					End If
					psd_bankList.Add(psd_bank)

				End While

				Return psd_bankList

			End Function

			#End Region

			#Region "ToList & ToDataTable"
			''' <summary>
			''' Retrieve method is used to convert a datatable into list of <c>psd_Bank entities</c> objects.
			''' </summary>
			''' <remarks>
			''' This method uses the columns name to get the values from datatable and convert it into List of <c>psd_Bank entities</c> objects. Stored Procedures are not used.
			''' </remarks>
			''' <returns>
			''' Returns List of <c>psd_Bank entities</c>.
			''' </returns> 
			Public Shared Function ToListOfObjects(dt As DataTable) As List(Of psd_Bank)

				Dim psd_bankList As List(Of psd_Bank)
				Dim psd_bank As psd_Bank
				Dim count As Integer
				Dim dr As DataRow

				If dt.Rows.Count = 0 Then
					Return Nothing
				End If

				psd_bankList = New List(Of psd_Bank)()
				psd_bank = New psd_Bank()
				Dim pis As PropertyInfo() = psd_bank.[GetType]().GetProperties()

				count = 0
				While count < dt.Rows.Count

					dr = dt.Rows(count)
					psd_bank = New psd_Bank()
	
					For Each propertyInfo As PropertyInfo In pis
	
						If dr(propertyInfo.Name) Is DBNull.Value Then
							propertyInfo.SetValue(psd_bank, Nothing, Nothing)
						Else
							propertyInfo.SetValue(psd_bank, dr(propertyInfo.Name), Nothing)
						End If

					Next
	
					psd_bankList.Add(psd_bank)
					count = count + 1
				End While

				psd_bank = Nothing
				pis = Nothing

				Return psd_bankList

			End Function
			''' <summary>
			''' Retrieve method is used to convert a List of <c>psd_Bank entities</c> to DataTable.
			''' </summary>
			''' <remarks>
			''' This method uses the property name to set  value in DataTable. Stored Procedures are not used.
			''' </remarks>
			''' <returns>
			''' Returns DataTable.
			''' </returns> 
			Public Shared Function ToDataTable(psd_bankList As List(Of psd_Bank)) As DataTable

				Dim dt As DataTable
				Dim dr As DataRow
				Dim count As Integer
				Dim pis As PropertyInfo()

				If psd_bankList.Count = 0 Then
					Return Nothing
				End If

				pis = psd_bankList(0).[GetType]().GetProperties()
				dt = New DataTable()

				count = 0
				While count < pis.Length

					Dim propertyInfo As PropertyInfo = pis(count)

					If propertyInfo.PropertyType.IsGenericType Then
						dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
					End If

					count = count + 1
				End While

				count = 0
				While count < psd_bankList.Count
					Dim psd_bank As psd_Bank = psd_bankList(count)
					dr = dt.NewRow()

					For Each propertyInfo As PropertyInfo In pis

						If propertyInfo.GetValue(psd_bank, Nothing) Is Nothing Then
							dr(propertyInfo.Name) = DBNull.Value
						Else
							dr(propertyInfo.Name) = propertyInfo.GetValue(psd_bank, Nothing)
						End If

					Next

					dt.Rows.Add(dr)
					count = count + 1
				End While

				dr = Nothing
				pis = Nothing

				Return dt

			End Function

			#End Region

		End Class
		#End Region

End Namespace
