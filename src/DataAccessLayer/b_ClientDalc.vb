Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' This class is used to perform DB operations for 'b_Client' table
	''' </summary>
    Public Class b_ClientDalc
		
		''' <summary>
        ''' Inserts a record into the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to insert.</param>
		Public Overloads Shared Sub Insert(b_client As b_Client)
			' Passing the literal 0 to the ByRef ClientId parameter gives the full Insert a
			' temporary to write into, so the new identity value is thrown away here. Use an
			' overload that takes ClientId when the caller needs the key.
			Insert(b_client, Nothing, String.Empty, 0)
		End Sub
		
		''' <summary>
        ''' Inserts a record into the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to insert.</param>
        ''' <param name="connectionStringName"> connectionStringName</param>
		Public Overloads Shared Sub Insert(b_client As b_Client, connectionStringName As String)
			' An empty or null connectionStringName would fall back to the configured default; a
			' non-empty one picks the named entry instead. The generated key is discarded, as with
			' the first overload.
			Insert(b_client, Nothing, connectionStringName, 0)
		End Sub
		
		''' <summary>
        ''' Inserts a record into the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to insert.</param>
        ''' <param name="ClientId">new ClientId</param>
		Public Overloads Shared Sub Insert(b_client As b_Client, ByRef ClientId As Int32)
			' The caller's ClientId variable is passed on by reference, so after the insert it
			' holds the value returned by the batch's scope_identity() select. Its incoming value
			' is never read.
			Insert(b_client, Nothing, String.Empty, ClientId)
		End Sub
		
		''' <summary>
        ''' Inserts a record into the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to insert.</param>
        ''' <param name="connectionStringName"> connectionStringName</param>
        ''' <param name="ClientId">new ClientId</param>
		Public Overloads Shared Sub Insert(b_client As b_Client, connectionStringName As String, ByRef ClientId As Int32)
			' This is the same as the ClientId overload above, but the connection comes from the
			' named configuration entry rather than the default.
			Insert(b_client, Nothing, connectionStringName, ClientId)
		End Sub
		
		''' <summary>
        ''' Inserts a record into the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to insert.</param>
        ''' <param name="transaction">Transaction</param>
        ''' <param name="ClientId">new ClientId</param>
		Public Overloads Shared Sub Insert(b_client As b_Client, transaction As System.Data.Common.DbTransaction, ByRef ClientId As Int32)
			' With a transaction, the command runs on the transaction's connection, and the caller
			' remains responsible for commit, rollback and closing. String.Empty only affects
			' which Database object builds the command.
			Insert(b_client, transaction, String.Empty, ClientId)
		End Sub
		
		''' <summary>
        ''' Inserts a record into the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to insert.</param>
        ''' <param name="transaction">Transaction</param>
        ''' <param name="connectionStringName"> connectionStringName</param>
		Public Overloads Shared Sub Insert(b_client As b_Client, transaction As System.Data.Common.DbTransaction, connectionStringName As String)
			' Runs inside the caller's transaction against the named connection entry and discards
			' the new key through the literal 0.
			Insert(b_client, transaction, connectionStringName, 0)
		End Sub
		
		''' <summary>
        ''' Inserts a record into the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to insert.</param>
        ''' <param name="transaction">Transaction</param>
		Public Overloads Shared Sub Insert(b_client As b_Client, transaction As System.Data.Common.DbTransaction)
			' This is the transactional insert on the default connection without returning the
			' key. The caller's transaction must stay open until the caller commits it.
			Insert(b_client, transaction, String.Empty, 0)
		End Sub
		
		''' <summary>
        ''' Inserts a record into the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to insert.</param>
        ''' <param name="transaction">Transaction</param>
        ''' <param name="connectionStringName"> connectionStringName</param>
        ''' <param name="ClientId">new ClientId</param>
		Public Overloads Shared Sub Insert(b_client As b_Client, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef ClientId As Int32)
			' Every public Insert overload ends up here. The SQL text, the parameter list and the
			' execution path are all built from this single Database instance.
			Dim db As Database
			' IsNullOrEmpty treats Nothing and "" alike, so both mean "use the default name from
			' ConfigManager". Any other string must match a connection entry the factory can
			' resolve, or CreateDatabase fails before any SQL is built.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dbCommand As System.Data.Common.DbCommand
            ' The insert is assembled as text with named placeholders only. Field values never
            ' enter the SQL string; they travel as parameters added after the command is created.
            Dim sqlQuery As New StringBuilder()
			sqlQuery.Append("insert into b_Client(")
			' The column list and the placeholder list below are matched by position. Adding,
			' removing or reordering a column here needs the same change in the AppendFormat
			' sequence and a matching AddInParameter call, or values land in the wrong columns.
			sqlQuery.Append("[TitleId], [Name1], [Name2], [Name3], [Title], [NationalityCode], [ClientOpDate], [DateofBirth], [Pan], [MemberNumber], [SeniorCitizenFlag], [EmpFlag], [EmployeeId], [AddressId], [GuardianName], [GuardianAddressId], [GuardianRelationCode], [OccupationCode], [OccupationAddressId], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [LgaId], [Gender], [AddressProofDocumentId], [PermanentAddressId], [BasicSalary], [ClientType], [ParentClientId], [Client_No], [MemberTypeId], [ClientCategoryId], [IsTDSExcepted], [TDSExceptionId]")
			sqlQuery.Append(") values( ")
			' BuildParameterName turns each bare name into the provider's parameter form. The same
			' call is used again when the parameters are added, so placeholder and parameter names
			' always agree. The first placeholder has no leading comma; every later one does.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("TitleId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Name1"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Name2"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Name3"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Title"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("NationalityCode"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ClientOpDate"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("DateofBirth"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Pan"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("MemberNumber"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("SeniorCitizenFlag"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("EmpFlag"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("EmployeeId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AddressId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("GuardianName"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("GuardianAddressId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("GuardianRelationCode"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("OccupationCode"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("OccupationAddressId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LgaId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Gender"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AddressProofDocumentId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("PermanentAddressId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("BasicSalary"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ClientType"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ParentClientId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Client_No"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("MemberTypeId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ClientCategoryId"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsTDSExcepted"))
			sqlQuery.AppendFormat(",{0}", db.BuildParameterName("TDSExceptionId"))
			sqlQuery.Append(")")
			' Appending "select scope_identity()" to the same batch makes ExecuteScalar return the
			' identity generated by this insert in this scope, rather than one produced elsewhere
			' on the server. SQL Server returns it as a decimal, which is converted to Int32
			' further down.
			sqlQuery.Append(" select scope_identity()")
			' GetSqlStringCommand only wraps the text; no connection is opened yet. The parameters
			' must all be attached before execution, because every placeholder in the text needs a
			' value.
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
			
			' objvalue is reused for every column. Each block overwrites it before its
			' AddInParameter call, so no value can leak from one column into the next.
			Dim objvalue As Object
			
			' For a nullable value property, HasValue False becomes DBNull.Value, which stores SQL
			' NULL. Any present value is sent as-is; for example, TitleId = Int32.MinValue is
			' inserted literally, unlike in Update, where that value means NULL.
			If (b_client.TitleId.HasValue) Then 
				objvalue = b_client.TitleId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TitleId"), DbType.Int32, objvalue)
			' Reference-typed strings are tested against Nothing only. A Nothing Name1 becomes
			' NULL, while "" is stored as an empty string, not NULL.
			If (b_client.Name1 IsNot Nothing) Then 
				objvalue = b_client.Name1
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Name1"), DbType.String, objvalue)
			If (b_client.Name2 IsNot Nothing) Then 
				objvalue = b_client.Name2
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Name2"), DbType.String, objvalue)
			If (b_client.Name3 IsNot Nothing) Then 
				objvalue = b_client.Name3
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Name3"), DbType.String, objvalue)
			If (b_client.Title IsNot Nothing) Then 
				objvalue = b_client.Title
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Title"), DbType.String, objvalue)
			If (b_client.NationalityCode.HasValue) Then 
				objvalue = b_client.NationalityCode
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("NationalityCode"), DbType.Int32, objvalue)
			' Dates take an extra check: a DateTime.MinValue is also written as NULL. That value
			' lies outside the range of SQL Server's datetime type, so it could not be stored as
			' given. For example, ClientOpDate = DateTime.MinValue inserts NULL.
			If (b_client.ClientOpDate.HasValue AndAlso b_client.ClientOpDate.Value <> DateTime.MinValue) Then 
				objvalue = b_client.ClientOpDate
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ClientOpDate"), DbType.DateTime, objvalue)
			If (b_client.DateofBirth.HasValue AndAlso b_client.DateofBirth.Value <> DateTime.MinValue) Then 
				objvalue = b_client.DateofBirth
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("DateofBirth"), DbType.DateTime, objvalue)
			If (b_client.Pan IsNot Nothing) Then 
				objvalue = b_client.Pan
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Pan"), DbType.String, objvalue)
			If (b_client.MemberNumber.HasValue) Then 
				objvalue = b_client.MemberNumber
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("MemberNumber"), DbType.Int32, objvalue)
			' Boolean flags follow the plain HasValue rule. Nothing maps to NULL, and True or
			' False are stored as given; no sentinel value exists for them.
			If (b_client.SeniorCitizenFlag.HasValue) Then 
				objvalue = b_client.SeniorCitizenFlag
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("SeniorCitizenFlag"), DbType.Boolean, objvalue)
			If (b_client.EmpFlag.HasValue) Then 
				objvalue = b_client.EmpFlag
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EmpFlag"), DbType.Boolean, objvalue)
			If (b_client.EmployeeId.HasValue) Then 
				objvalue = b_client.EmployeeId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, objvalue)
			If (b_client.AddressId.HasValue) Then 
				objvalue = b_client.AddressId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, objvalue)
			If (b_client.GuardianName IsNot Nothing) Then 
				objvalue = b_client.GuardianName
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("GuardianName"), DbType.String, objvalue)
			If (b_client.GuardianAddressId.HasValue) Then 
				objvalue = b_client.GuardianAddressId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("GuardianAddressId"), DbType.Int32, objvalue)
			If (b_client.GuardianRelationCode.HasValue) Then 
				objvalue = b_client.GuardianRelationCode
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("GuardianRelationCode"), DbType.Int32, objvalue)
			If (b_client.OccupationCode.HasValue) Then 
				objvalue = b_client.OccupationCode
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, objvalue)
			If (b_client.OccupationAddressId.HasValue) Then 
				objvalue = b_client.OccupationAddressId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("OccupationAddressId"), DbType.Int32, objvalue)
			If (b_client.EnteredBy.HasValue) Then 
				objvalue = b_client.EnteredBy
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, objvalue)
			If (b_client.PassedBy.HasValue) Then 
				objvalue = b_client.PassedBy
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, objvalue)
			If (b_client.CreatedBy.HasValue) Then 
				objvalue = b_client.CreatedBy
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objvalue)
			If (b_client.CreatedOn.HasValue AndAlso b_client.CreatedOn.Value <> DateTime.MinValue) Then 
				objvalue = b_client.CreatedOn
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objvalue)
			If (b_client.LastModifiedBy.HasValue) Then 
				objvalue = b_client.LastModifiedBy
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objvalue)
			If (b_client.LastModifiedOn.HasValue AndAlso b_client.LastModifiedOn.Value <> DateTime.MinValue) Then 
				objvalue = b_client.LastModifiedOn
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objvalue)
			If (b_client.LgaId.HasValue) Then 
				objvalue = b_client.LgaId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LgaId"), DbType.Int32, objvalue)
			If (b_client.Gender.HasValue) Then 
				objvalue = b_client.Gender
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Gender"), DbType.Int32, objvalue)
			If (b_client.AddressProofDocumentId.HasValue) Then 
				objvalue = b_client.AddressProofDocumentId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AddressProofDocumentId"), DbType.Int32, objvalue)
			If (b_client.PermanentAddressId.HasValue) Then 
				objvalue = b_client.PermanentAddressId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PermanentAddressId"), DbType.Int32, objvalue)
			' BasicSalary is sent as DbType.Decimal. Decimal.MinValue gets no special treatment on
			' insert, so any present value, however extreme, is passed to the server unchanged.
			If (b_client.BasicSalary.HasValue) Then 
				objvalue = b_client.BasicSalary
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("BasicSalary"), DbType.Decimal, objvalue)
			If (b_client.ClientType.HasValue) Then 
				objvalue = b_client.ClientType
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ClientType"), DbType.Int32, objvalue)
			If (b_client.ParentClientId.HasValue) Then 
				objvalue = b_client.ParentClientId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ParentClientId"), DbType.Int32, objvalue)
			If (b_client.Client_No.HasValue) Then 
				objvalue = b_client.Client_No
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Client_No"), DbType.Int32, objvalue)
			If (b_client.MemberTypeId.HasValue) Then 
				objvalue = b_client.MemberTypeId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("MemberTypeId"), DbType.Int32, objvalue)
			If (b_client.ClientCategoryId.HasValue) Then 
				objvalue = b_client.ClientCategoryId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ClientCategoryId"), DbType.Int32, objvalue)
			If (b_client.IsTDSExcepted.HasValue) Then 
				objvalue = b_client.IsTDSExcepted
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("IsTDSExcepted"), DbType.Boolean, objvalue)
			If (b_client.TDSExceptionId.HasValue) Then 
				objvalue = b_client.TDSExceptionId
			Else
				objvalue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TDSExceptionId"), DbType.Int32, objvalue)
			
			' The key is written into the ByRef ClientId only after a successful execution. If
			' ExecuteScalar throws, the caller's variable keeps whatever it held before.
			Try
				If transaction Is Nothing Then
					' Without a transaction, the library opens a connection for this one call. The
					' scalar from the identity select is then narrowed from decimal to Int32 by
					' CType.
					ClientId = CType(db.ExecuteScalar(dbCommand), Int32)
				Else
					' With a transaction, the command is run on the transaction's own connection,
					' so the insert commits or rolls back with the caller's other work.
					ClientId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Cleanup only closes the connection when this method owns it. A transaction's
				' connection must stay open for the caller's later commands and its commit, so it
				' is left alone. The Connection IsNot Nothing check covers a command that never
				' had one attached.
				If transaction Is Nothing Then
					If (dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then 
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub
		 
		''' <summary>
        ''' Updates a record in the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to update.</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Update(b_client As b_Client) As Int32
			' With no criteria, the row is chosen by b_client.ClientId. With no transaction and an
			' empty connection name, it runs on the default connection.
			Return Update(b_client, Nothing, Nothing, String.Empty)
		End Function
		
		''' <summary>
        ''' Updates a record in the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to update.</param>
        ''' <param name="transaction">Transaction</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Update(b_client As b_Client, transaction As System.Data.Common.DbTransaction) As Int32
			' This is the same key-based update as above, but enlisted in the caller's
			' transaction. Nothing passed as criteria selects the ClientId where clause.
			Return Update(b_client, Nothing, transaction, String.Empty)
		End Function
		
		''' <summary>
        ''' Updates a record in the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to update.</param>
        ''' <param name="transaction">transaction</param>
        ''' <param name="connectionStringName">Connectionstring name</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Update(b_client As b_Client, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Int32
			' Key-based update in the caller's transaction on a named connection entry. An empty
			' name still falls back to the default.
			Return Update(b_client, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
        ''' Updates a record in the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to update.</param>
        ''' <param name="criteria">criteria</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Update(b_client As b_Client, criteria As String) As Int32
			' Criteria is raw SQL that replaces the ClientId condition entirely, so the same SET
			' values can be applied to many rows. The return value then counts every matched row.
			Return Update(b_client, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
        ''' Updates a record in the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to update.</param>
        ''' <param name="criteria">criteria</param>		
        ''' <param name="connectionStringName">Connectionstring name</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Update(b_client As b_Client, criteria As String, connectionStringName As String) As Int32
			' Criteria-based update on a named connection, with no transaction.
			Return Update(b_client, criteria, Nothing, connectionStringName)
		End Function
		
		''' <summary>
        ''' Updates a record in the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to update.</param>
        ''' <param name="criteria">criteria</param>		
        ''' <param name="transaction">transaction</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Update(b_client As b_Client, criteria As String, transaction As System.Data.Common.DbTransaction) As Int32
			' Criteria-based update inside the caller's transaction, on the default connection
			' name.
			Return Update(b_client, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
        ''' Updates a record in the b_Client table.
        ''' </summary>
		''' <param name="b_client"> b_Client to update.</param>
        ''' <param name="criteria">criteria</param>		
        ''' <param name="transaction">transaction</param>
        ''' <param name="connectionStringName"> ConnectionString name</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Update(b_client As b_Client, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Int32
			' All Update overloads arrive here. The SET list contains only the properties that
			' carry a value, so callers can send a partially filled b_Client to change just those
			' columns.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dbCommand As System.Data.Common.DbCommand
			' The builder starts empty on purpose. Each SET item checks whether anything has been
			' written yet to decide on a leading comma, and the "update ... set" prefix is only
			' inserted at the front afterwards.
			Dim sqlQuery As New StringBuilder()
            
			' A property with no value (HasValue False, or Nothing for strings) leaves its column
			' untouched. A present value adds "Column = placeholder" to the SET list. Every
			' condition here must match the one guarding the same column's AddInParameter below.
			If b_client.TitleId.HasValue  Then
				' Comma placement, worked through: with only TitleId and Name2 set, the builder
				' holds "TitleId = @TitleId", then gets ", " and "Name2 = @Name2". That gives
				' "TitleId = @TitleId, Name2 = @Name2" with no stray leading comma.
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("TitleId = {0}", db.BuildParameterName("TitleId"))
            End If
			' String columns join the SET list whenever the property is not Nothing. An empty
			' string therefore overwrites the column with "". A string column cannot be set to
			' NULL through this method.
			If b_client.Name1 IsNot Nothing  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Name1 = {0}", db.BuildParameterName("Name1"))
            End If
			If b_client.Name2 IsNot Nothing  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Name2 = {0}", db.BuildParameterName("Name2"))
            End If
			If b_client.Name3 IsNot Nothing  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Name3 = {0}", db.BuildParameterName("Name3"))
            End If
			If b_client.Title IsNot Nothing  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Title = {0}", db.BuildParameterName("Title"))
            End If
			If b_client.NationalityCode.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("NationalityCode = {0}", db.BuildParameterName("NationalityCode"))
            End If
			' A date holding DateTime.MinValue still joins the SET list here, because only
			' HasValue is tested. Its parameter is later given DBNull.Value, so the column is
			' cleared to NULL rather than skipped.
			If b_client.ClientOpDate.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ClientOpDate = {0}", db.BuildParameterName("ClientOpDate"))
            End If
			If b_client.DateofBirth.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("DateofBirth = {0}", db.BuildParameterName("DateofBirth"))
            End If
			If b_client.Pan IsNot Nothing  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Pan = {0}", db.BuildParameterName("Pan"))
            End If
			If b_client.MemberNumber.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("MemberNumber = {0}", db.BuildParameterName("MemberNumber"))
            End If
			' Boolean flags join the SET list on HasValue alone. Their parameters are later added
			' with no sentinel check, so True or False is always written as given.
			If b_client.SeniorCitizenFlag.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("SeniorCitizenFlag = {0}", db.BuildParameterName("SeniorCitizenFlag"))
            End If
			If b_client.EmpFlag.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("EmpFlag = {0}", db.BuildParameterName("EmpFlag"))
            End If
			If b_client.EmployeeId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If
			If b_client.AddressId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
            End If
			If b_client.GuardianName IsNot Nothing  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("GuardianName = {0}", db.BuildParameterName("GuardianName"))
            End If
			If b_client.GuardianAddressId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("GuardianAddressId = {0}", db.BuildParameterName("GuardianAddressId"))
            End If
			If b_client.GuardianRelationCode.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("GuardianRelationCode = {0}", db.BuildParameterName("GuardianRelationCode"))
            End If
			If b_client.OccupationCode.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("OccupationCode = {0}", db.BuildParameterName("OccupationCode"))
            End If
			If b_client.OccupationAddressId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("OccupationAddressId = {0}", db.BuildParameterName("OccupationAddressId"))
            End If
			If b_client.EnteredBy.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
			If b_client.PassedBy.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If
			If b_client.CreatedBy.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
			If b_client.CreatedOn.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
			If b_client.LastModifiedBy.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
			If b_client.LastModifiedOn.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
			If b_client.LgaId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LgaId = {0}", db.BuildParameterName("LgaId"))
            End If
			If b_client.Gender.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Gender = {0}", db.BuildParameterName("Gender"))
            End If
			If b_client.AddressProofDocumentId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("AddressProofDocumentId = {0}", db.BuildParameterName("AddressProofDocumentId"))
            End If
			If b_client.PermanentAddressId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("PermanentAddressId = {0}", db.BuildParameterName("PermanentAddressId"))
            End If
			' BasicSalary joins the SET list when present. Decimal.MinValue is then turned into
			' NULL when its parameter is added.
			If b_client.BasicSalary.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("BasicSalary = {0}", db.BuildParameterName("BasicSalary"))
            End If
			If b_client.ClientType.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ClientType = {0}", db.BuildParameterName("ClientType"))
            End If
			If b_client.ParentClientId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ParentClientId = {0}", db.BuildParameterName("ParentClientId"))
            End If
			If b_client.Client_No.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Client_No = {0}", db.BuildParameterName("Client_No"))
            End If
			If b_client.MemberTypeId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("MemberTypeId = {0}", db.BuildParameterName("MemberTypeId"))
            End If
			If b_client.ClientCategoryId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ClientCategoryId = {0}", db.BuildParameterName("ClientCategoryId"))
            End If
			If b_client.IsTDSExcepted.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("IsTDSExcepted = {0}", db.BuildParameterName("IsTDSExcepted"))
            End If
			If b_client.TDSExceptionId.HasValue  Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("TDSExceptionId = {0}", db.BuildParameterName("TDSExceptionId"))
            End If

			' If no property carried a value, there is nothing to set. The method returns 0
			' without opening a connection, and the WHERE clause and ClientId are never examined.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' With empty criteria, the row is matched on the ClientId placeholder, whose value is
			' supplied from b_client.ClientId near the end of the parameter list. A ClientId that
			' matches no row simply returns 0.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  ClientId = {0}", db.BuildParameterName("ClientId"))
			Else
				' Criteria is appended verbatim after "where", so it must be a complete SQL
				' condition on b_Client's columns. No parameters are added for it, so any values
				' it needs must already be written into the text.
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			' The statement prefix goes in last, at position 0. Once the SET items and WHERE
			' clause are in place, the result is, for example, "update b_Client set TitleId =
			' @TitleId  where  ClientId = @ClientId".
			sqlQuery.Insert(0, "update b_Client set ")
			
			' The command text is now final. The parameter blocks below must add exactly the
			' placeholders that were written into it, no more and no fewer.
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
			
			' In Update, Int32.MinValue is the way to set an integer column to NULL, since a
			' missing value means "leave the column alone". For example, TitleId = Int32.MinValue
			' writes NULL, and TitleId = 5 writes 5.
			If b_client.TitleId.HasValue Then
				' This comparison can only run when HasValue is True, so .Value never throws here.
				' The same nesting is used for every integer, date and decimal column below.
				If b_client.TitleId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TitleId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TitleId"), DbType.Int32, b_client.TitleId)
				End If
			End If
			' Strings have no sentinel. Any non-Nothing string is written as it is, matching the
			' "Name1 = ..." item added to the SET list under the same condition.
			If b_client.Name1 IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Name1"), DbType.String, b_client.Name1)
			End If
			If b_client.Name2 IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Name2"), DbType.String, b_client.Name2)
			End If
			If b_client.Name3 IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Name3"), DbType.String, b_client.Name3)
			End If
			If b_client.Title IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Title"), DbType.String, b_client.Title)
			End If
			If b_client.NationalityCode.HasValue Then
				If b_client.NationalityCode.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("NationalityCode"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("NationalityCode"), DbType.Int32, b_client.NationalityCode)
				End If
			End If
			' DateTime.MinValue is translated to DBNull.Value. Any other date is sent as
			' DbType.DateTime and must fall within the datetime range of the target column.
			If b_client.ClientOpDate.HasValue Then
				If b_client.ClientOpDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ClientOpDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ClientOpDate"), DbType.DateTime, b_client.ClientOpDate)
				End If
			End If
			If b_client.DateofBirth.HasValue Then
				If b_client.DateofBirth.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("DateofBirth"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("DateofBirth"), DbType.DateTime, b_client.DateofBirth)
				End If
			End If
			If b_client.Pan IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Pan"), DbType.String, b_client.Pan)
			End If
			If b_client.MemberNumber.HasValue Then
				If b_client.MemberNumber.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("MemberNumber"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("MemberNumber"), DbType.Int32, b_client.MemberNumber)
				End If
			End If
			' Flags are added with no sentinel branch, mirroring the unconditional SET item for
			' them. Clearing a flag to NULL is therefore not possible through Update.
			If b_client.SeniorCitizenFlag.HasValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("SeniorCitizenFlag"), DbType.Boolean, b_client.SeniorCitizenFlag)
			End If
			If b_client.EmpFlag.HasValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EmpFlag"), DbType.Boolean, b_client.EmpFlag)
			End If
			If b_client.EmployeeId.HasValue Then
				If b_client.EmployeeId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, b_client.EmployeeId)
				End If
			End If
			If b_client.AddressId.HasValue Then
				If b_client.AddressId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, b_client.AddressId)
				End If
			End If
			If b_client.GuardianName IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("GuardianName"), DbType.String, b_client.GuardianName)
			End If
			If b_client.GuardianAddressId.HasValue Then
				If b_client.GuardianAddressId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("GuardianAddressId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("GuardianAddressId"), DbType.Int32, b_client.GuardianAddressId)
				End If
			End If
			If b_client.GuardianRelationCode.HasValue Then
				If b_client.GuardianRelationCode.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("GuardianRelationCode"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("GuardianRelationCode"), DbType.Int32, b_client.GuardianRelationCode)
				End If
			End If
			If b_client.OccupationCode.HasValue Then
				If b_client.OccupationCode.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("OccupationCode"), DbType.Int32, b_client.OccupationCode)
				End If
			End If
			If b_client.OccupationAddressId.HasValue Then
				If b_client.OccupationAddressId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("OccupationAddressId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("OccupationAddressId"), DbType.Int32, b_client.OccupationAddressId)
				End If
			End If
			If b_client.EnteredBy.HasValue Then
				If b_client.EnteredBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, b_client.EnteredBy)
				End If
			End If
			If b_client.PassedBy.HasValue Then
				If b_client.PassedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, b_client.PassedBy)
				End If
			End If
			If b_client.CreatedBy.HasValue Then
				If b_client.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_client.CreatedBy)
				End If
			End If
			If b_client.CreatedOn.HasValue Then
				If b_client.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_client.CreatedOn)
				End If
			End If
			If b_client.LastModifiedBy.HasValue Then
				If b_client.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_client.LastModifiedBy)
				End If
			End If
			If b_client.LastModifiedOn.HasValue Then
				If b_client.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_client.LastModifiedOn)
				End If
			End If
			If b_client.LgaId.HasValue Then
				If b_client.LgaId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LgaId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LgaId"), DbType.Int32, b_client.LgaId)
				End If
			End If
			If b_client.Gender.HasValue Then
				If b_client.Gender.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Gender"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Gender"), DbType.Int32, b_client.Gender)
				End If
			End If
			If b_client.AddressProofDocumentId.HasValue Then
				If b_client.AddressProofDocumentId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AddressProofDocumentId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AddressProofDocumentId"), DbType.Int32, b_client.AddressProofDocumentId)
				End If
			End If
			If b_client.PermanentAddressId.HasValue Then
				If b_client.PermanentAddressId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PermanentAddressId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PermanentAddressId"), DbType.Int32, b_client.PermanentAddressId)
				End If
			End If
			' Decimal.MinValue is the clearing sentinel for BasicSalary, following the same
			' pattern as Int32.MinValue for the integer columns. Any other amount is written as
			' DbType.Decimal.
			If b_client.BasicSalary.HasValue Then
				If b_client.BasicSalary.Value = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("BasicSalary"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("BasicSalary"), DbType.Decimal, b_client.BasicSalary)
				End If
			End If
			If b_client.ClientType.HasValue Then
				If b_client.ClientType.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ClientType"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ClientType"), DbType.Int32, b_client.ClientType)
				End If
			End If
			If b_client.ParentClientId.HasValue Then
				If b_client.ParentClientId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ParentClientId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ParentClientId"), DbType.Int32, b_client.ParentClientId)
				End If
			End If
			If b_client.Client_No.HasValue Then
				If b_client.Client_No.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Client_No"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Client_No"), DbType.Int32, b_client.Client_No)
				End If
			End If
			If b_client.MemberTypeId.HasValue Then
				If b_client.MemberTypeId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("MemberTypeId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("MemberTypeId"), DbType.Int32, b_client.MemberTypeId)
				End If
			End If
			If b_client.ClientCategoryId.HasValue Then
				If b_client.ClientCategoryId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ClientCategoryId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ClientCategoryId"), DbType.Int32, b_client.ClientCategoryId)
				End If
			End If
			If b_client.IsTDSExcepted.HasValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("IsTDSExcepted"), DbType.Boolean, b_client.IsTDSExcepted)
			End If
			If b_client.TDSExceptionId.HasValue Then
				If b_client.TDSExceptionId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TDSExceptionId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TDSExceptionId"), DbType.Int32, b_client.TDSExceptionId)
				End If
			End If
			' The ClientId parameter is added only in the key-based case, because only that branch
			' put the ClientId placeholder into the WHERE clause. Criteria-based updates never
			' read b_client.ClientId.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, b_client.ClientId)
			End If
			
			' ExecuteNonQuery returns the number of rows the server reports as affected. That is 0
			' or 1 for a key update, and can be many for criteria.
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
				
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed only when no caller-owned transaction
				' supplied it. Inside a transaction, it stays open until the caller finishes.
				If transaction Is Nothing Then
					If (dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then 
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
        ''' Deletes a record from the b_Client table by its primary key.
        ''' </summary>
		''' <param name="b_client"> b_Client to delete.</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Delete(b_client As b_Client) As Int32
			' Deletes the single row whose ClientId matches b_client.ClientId. b_client must not
			' be Nothing, because its key is read when the parameter is added.
			Return Delete(b_client, Nothing, Nothing, String.Empty)
		End Function
		
		''' <summary>
        ''' Deletes a record from the b_Client table by its primary key.
        ''' </summary>
		''' <param name="b_client"> b_Client to delete.</param>
        ''' <param name="transaction">Transaction</param>
        ''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Delete(b_client As b_Client, transaction As System.Data.Common.DbTransaction) As Int32
			' This key-based delete runs in the caller's transaction. The row removal becomes
			' permanent only when the caller commits.
			Return Delete(b_client, Nothing, transaction, String.Empty)
		End Function
		
		''' <summary>
        ''' Deletes a record from the b_Client table by its primary key.
        ''' </summary>
		''' <param name="b_client"> b_Client to delete.</param>
        ''' <param name="transaction">Transaction</param>
        ''' <param name="connectionStringName"> connectionStringName</param>
        ''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Delete(b_client As b_Client, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Int32
			' Key-based delete in the caller's transaction on a named connection entry. An empty
			' name uses the default.
			Return Delete(b_client, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
        ''' Deletes records from the b_Client table by supplied criteria.
        ''' </summary>
        ''' <param name="criteria">criteria</param>
        ''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Delete(criteria As String) As Int32
			' b_client is passed as Nothing, so criteria is required. With empty criteria the
			' method falls back to the ClientId branch, and reading ClientId from Nothing throws.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
        ''' Deletes records from the b_Client table by supplied criteria.
        ''' </summary>
        ''' <param name="criteria">criteria</param>
        ''' <param name="connectionStringName"> connectionStringName</param>
        ''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Delete(criteria As String, connectionStringName As String) As Int32
			' Criteria-based delete on a named connection. Every row matching the condition is
			' removed.
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		
		''' <summary>
        ''' Deletes records from the b_Client table by supplied criteria.
        ''' </summary>
        ''' <param name="criteria">criteria</param>
        ''' <param name="transaction">Transaction</param>
        ''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Delete(criteria As String, transaction As System.Data.Common.DbTransaction) As Int32
			' Criteria-based delete inside the caller's transaction, so the removals can be rolled
			' back together with the caller's other work.
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
        ''' Deletes records from the b_Client table by primary key or supplied criteria.
        ''' </summary>
		''' <param name="b_client"> b_Client to delete.</param>
        ''' <param name="criteria">criteria</param>
        ''' <param name="transaction">Transaction</param>
		''' <param name="connectionStringName"> connectionStringName</param>
        ''' <returns>Returns the number of rows affected.</returns>
		Public Overloads Shared Function Delete(b_client As b_Client, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) as Int32
			' All Delete overloads end here. The choice between key and criteria is made twice
			' below, once for the SQL text and once for the parameter, and the two tests must stay
			' identical.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dbCommand As System.Data.Common.DbCommand
			Dim sqlQuery As New StringBuilder()
            ' The statement always has a WHERE clause. With the ClientId branch or a non-empty
            ' criteria, this method never issues an unfiltered delete.
            sqlQuery.AppendFormat("delete from b_Client")

            ' Empty criteria means a key delete. For example, ClientId 42 gives "delete from
            ' b_Client where ClientId = @ClientId" with 42 bound as an Int32 parameter.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where ClientId =  {0}", db.BuildParameterName("ClientId"))
            Else
                ' Criteria text is inserted as-is. For example, "ClientType = 3" removes every row
                ' of that type, and the return value is the number of rows deleted.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
			
            ' This repeats the test above, so the ClientId parameter exists exactly when its
            ' placeholder is in the text. b_client is read only on this path.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, b_client.ClientId)
            End If
			
			' Execution uses the same ownership rule as Insert and Update: without a transaction
			' the library opens and the Finally block closes the connection, and with one the
			' caller's connection is used.
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The caller's transaction connection is never closed here, so further commands
				' and the commit can still run on it.
				If transaction Is Nothing Then
					If (dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then 
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
		
		''' <summary>
        ''' Retrieves records from the b_Client table by supplied criteria.
        ''' </summary>
        ''' <param name="criteria">criteria</param>
        ''' <param name="connectionStringName"> connectionStringName</param>
		''' <returns>Returns List of  b_Client .</returns>
		Public Overloads Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of b_Client)
			' Retrieve builds "select * from b_Client" and, if criteria is given, appends " where
			' " plus the criteria verbatim. For example, "ClientType = 2" yields "select * from
			' b_Client where ClientType = 2". Empty criteria returns every row.
			Dim sqlQuery As String = "select * from b_Client"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery =  sqlQuery + " where " + criteria
            End If
			Dim db As Database
			' Same connection choice as the write methods. Retrieve takes no transaction, so it
			' always runs on its own connection and does not see another connection's uncommitted
			' changes unless the server's isolation settings allow it.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As IDataReader = Nothing
			Try
				' The reader is created here and passed straight to BuildList. Every row is copied
				' into objects before the reader is closed, so the returned list does not depend
				' on the connection.
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed whether mapping succeeded or threw. The Nothing check
				' covers a failure inside ExecuteReader, before any reader existed.
				If dataReader IsNot Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If 
				End If
			End Try
		End Function
		
		''' <summary>
        ''' Retrieves all records from the b_Client table.
        ''' </summary>
		''' <returns>Returns List of  b_Client .</returns>
		Public Overloads Shared Function Retrieve() As List(Of b_Client)
			' Both empty strings select every row through the default connection. The result is an
			' empty list, never Nothing, when the table has no rows.
			Return Retrieve(String.Empty, String.Empty)
		End Function
				
		''' <summary>
        ''' Retrieves records from the b_Client table by supplied criteria.
        ''' </summary>
        ''' <param name="criteria">criteria</param>
		''' <returns>Returns List of  b_Client .</returns>
		Public Overloads Shared Function Retrieve(criteria As String) As List(Of b_Client)
			' Criteria-only form on the default connection; the criteria text is used exactly as
			' in the two-argument overload.
			Return Retrieve(criteria, String.Empty)
		End Function
		
		''' <summary>
        ''' Returns a single object by it's primary key.
        ''' </summary>
		''' <param name="clientid">clientid.</param>
        ''' <param name="connectionStringName">connectionstringname</param>
		''' <returns>Returns b_Client .</returns>
		Public Overloads Shared Function RetrieveByKey(clientid As Int32, connectionStringName As String) As b_Client
			' The integer key is formatted directly into criteria text. For example, clientid 42
			' produces "ClientId = 42" and so the query "select * from b_Client where ClientId =
			' 42". An Int32 can only format as digits with an optional minus sign.
			Dim b_clientList As List(Of b_Client) = Retrieve(String.Format("ClientId = {0}", clientid), connectionStringName)
			' No matching row gives Nothing rather than an exception, so callers must test the
			' result before using it.
			If b_clientList.Count = 0 Then
				Return Nothing
			End If
			' Only the first row is returned. If several rows somehow shared the key, the rest
			' would be ignored.
			Return b_clientList(0)
		End Function
		
		''' <summary>
        ''' Returns a single object by it's primary key.
        ''' </summary>
		''' <param name="clientid">clientid.</param>
		''' <returns>Returns b_Client .</returns>
		Public Overloads Shared Function RetrieveByKey(clientid As Int32) As b_Client
			' Looks the key up through the default connection, by way of the two-argument
			' overload.
			return RetrieveByKey(clientid, String.Empty)
		End Function
		
		''' <summary>
        ''' Brings a list of type b_Client from an IDataReader object.
        ''' </summary>
        ''' <param name="dataReader">IDataReader object</param>
        ''' <returns>Returns a list of b_Client</returns>
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of b_Client)
            ' BuildList returns an empty list, never Nothing, for a reader with no rows. Its
            ' caller owns the reader and closes it afterwards.
            Dim b_clientList As New List(Of b_Client)()
			Dim client As b_Client
			
			' Read advances one row per pass. A new b_Client is created for each row, so no
			' property values carry over between rows.
			While dataReader.Read()
				client = New b_Client()
				' Columns are fetched by name, so every name used here must exist in the result
				' set. Retrieve's "select *" guarantees that for this table. A NULL column leaves
				' the property at its default instead of assigning anything.
				If Not IsDBNull(dataReader("ClientId")) Then client.ClientId = CType(dataReader("ClientId"), Int32)
				' CType converts the boxed column value to Int32. A column whose database type
				' cannot convert to Int32 throws here, and that exception ends the whole Retrieve
				' call.
				If Not IsDBNull(dataReader("TitleId")) Then client.TitleId = CType(dataReader("TitleId"), Int32)
				' String columns are cast directly. A non-NULL empty string is kept as "", which
				' Update and Insert will later write back as "" rather than NULL.
				If Not IsDBNull(dataReader("Name1")) Then client.Name1 = CType(dataReader("Name1"), String)
				If Not IsDBNull(dataReader("Name2")) Then client.Name2 = CType(dataReader("Name2"), String)
				If Not IsDBNull(dataReader("Name3")) Then client.Name3 = CType(dataReader("Name3"), String)
				If Not IsDBNull(dataReader("Title")) Then client.Title = CType(dataReader("Title"), String)
				If Not IsDBNull(dataReader("NationalityCode")) Then client.NationalityCode = CType(dataReader("NationalityCode"), Int32)
				' Date columns arrive as DateTime. A NULL date leaves ClientOpDate without a
				' value, which Insert and Update both treat as NULL or untouched respectively.
				If Not IsDBNull(dataReader("ClientOpDate")) Then client.ClientOpDate = CType(dataReader("ClientOpDate"), DateTime)
				If Not IsDBNull(dataReader("DateofBirth")) Then client.DateofBirth = CType(dataReader("DateofBirth"), DateTime)
				If Not IsDBNull(dataReader("Pan")) Then client.Pan = CType(dataReader("Pan"), String)
				If Not IsDBNull(dataReader("MemberNumber")) Then client.MemberNumber = CType(dataReader("MemberNumber"), Int32)
				If Not IsDBNull(dataReader("SeniorCitizenFlag")) Then client.SeniorCitizenFlag = CType(dataReader("SeniorCitizenFlag"), Boolean)
				If Not IsDBNull(dataReader("EmpFlag")) Then client.EmpFlag = CType(dataReader("EmpFlag"), Boolean)
				If Not IsDBNull(dataReader("EmployeeId")) Then client.EmployeeId = CType(dataReader("EmployeeId"), Int32)
				If Not IsDBNull(dataReader("AddressId")) Then client.AddressId = CType(dataReader("AddressId"), Int32)
				If Not IsDBNull(dataReader("GuardianName")) Then client.GuardianName = CType(dataReader("GuardianName"), String)
				If Not IsDBNull(dataReader("GuardianAddressId")) Then client.GuardianAddressId = CType(dataReader("GuardianAddressId"), Int32)
				If Not IsDBNull(dataReader("GuardianRelationCode")) Then client.GuardianRelationCode = CType(dataReader("GuardianRelationCode"), Int32)
				If Not IsDBNull(dataReader("OccupationCode")) Then client.OccupationCode = CType(dataReader("OccupationCode"), Int32)
				If Not IsDBNull(dataReader("OccupationAddressId")) Then client.OccupationAddressId = CType(dataReader("OccupationAddressId"), Int32)
				If Not IsDBNull(dataReader("EnteredBy")) Then client.EnteredBy = CType(dataReader("EnteredBy"), Int32)
				If Not IsDBNull(dataReader("PassedBy")) Then client.PassedBy = CType(dataReader("PassedBy"), Int32)
				If Not IsDBNull(dataReader("CreatedBy")) Then client.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				If Not IsDBNull(dataReader("CreatedOn")) Then client.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				If Not IsDBNull(dataReader("LastModifiedBy")) Then client.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then client.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				If Not IsDBNull(dataReader("LgaId")) Then client.LgaId = CType(dataReader("LgaId"), Int32)
				If Not IsDBNull(dataReader("Gender")) Then client.Gender = CType(dataReader("Gender"), Int32)
				If Not IsDBNull(dataReader("AddressProofDocumentId")) Then client.AddressProofDocumentId = CType(dataReader("AddressProofDocumentId"), Int32)
				If Not IsDBNull(dataReader("PermanentAddressId")) Then client.PermanentAddressId = CType(dataReader("PermanentAddressId"), Int32)
				' BasicSalary is read as Decimal. The value round-trips unchanged through Update,
				' except that Decimal.MinValue there would clear the column.
				If Not IsDBNull(dataReader("BasicSalary")) Then client.BasicSalary = CType(dataReader("BasicSalary"), Decimal)
				If Not IsDBNull(dataReader("ClientType")) Then client.ClientType = CType(dataReader("ClientType"), Int32)
				If Not IsDBNull(dataReader("ParentClientId")) Then client.ParentClientId = CType(dataReader("ParentClientId"), Int32)
				If Not IsDBNull(dataReader("Client_No")) Then client.Client_No = CType(dataReader("Client_No"), Int32)
				If Not IsDBNull(dataReader("MemberTypeId")) Then client.MemberTypeId = CType(dataReader("MemberTypeId"), Int32)
				If Not IsDBNull(dataReader("ClientCategoryId")) Then client.ClientCategoryId = CType(dataReader("ClientCategoryId"), Int32)
				If Not IsDBNull(dataReader("IsTDSExcepted")) Then client.IsTDSExcepted = CType(dataReader("IsTDSExcepted"), Boolean)
				If Not IsDBNull(dataReader("TDSExceptionId")) Then client.TDSExceptionId = CType(dataReader("TDSExceptionId"), Int32)
				' The object is added only after all its columns are mapped. An exception part-way
				' through a row discards the whole list, since BuildList then never returns.
				b_clientList.Add(client)
			End While
			' Rows appear in the order the server returned them. "select *" without ORDER BY
			' promises no particular order.
			Return b_clientList
		End Function
		
		''' <summary>
		''' Brings a list of type b_Client .
		''' </summary>
		''' <param name="dt">DataTable with b_Client rows</param>
		''' <returns>Returns a list of b_Client </returns>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of b_Client)
            ' An empty table returns Nothing, not an empty list. This differs from Retrieve, which
            ' always returns a list, so callers of this method must test for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim b_clientList As New List(Of b_Client)()
			Dim client As b_Client
			Dim dr As DataRow
            ' Rows are converted one for one, so the list keeps the table's row order and count.
            For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				client = New b_Client() 
				' Mapping is driven by b_Client's public properties rather than the table's
				' columns. Every property name must exist as a column in dt, or the row indexer
				' throws. Extra columns in dt are ignored.
				For Each pi As PropertyInfo In client.[GetType]().GetProperties()
					' DBNull becomes Nothing. For a nullable property that means no value, which
					' Update reads as "leave the column alone".
					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(client, Nothing, Nothing)               
					Else
						' The cell value is assigned without conversion, so the column's runtime
						' type must be one the property accepts. For example, an Int32 column
						' feeding a nullable Int32 property works, but a String column holding "5"
						' does not.
						pi.SetValue(client, dr(pi.Name), Nothing)               
					End If
				Next
				b_clientList.Add(client)
			Next
			client = Nothing
			return b_clientList
        End Function
        
        ''' <summary>
		''' Brings a b_clientList into DataTable
		''' </summary>
		''' <param name="b_clientList">list of b_Client</param>
		''' <returns>Returns DataTable</returns>
		Public Shared Function ToDataTable(b_clientList As List(Of b_Client)) As DataTable
			' An empty list returns Nothing rather than an empty table, because the column layout
			' is read from the first element. A Nothing list fails on Count.
			If b_clientList.Count = 0 Then
				Return Nothing
			End If
			
			Dim dt As DataTable
			Dim dr As DataRow
			' Property metadata is taken from the first element's runtime type and reused for
			' every row. All elements are assumed to expose the same properties.
			Dim props As PropertyInfo() = (CType(b_clientList(0), Object)).GetType().GetProperties()
            dt = New DataTable()
            For i As Integer = 0 To props.Length - 1
                Dim p As PropertyInfo = props(i)
				' DataColumn cannot hold a Nullable type, so generic property types are unwrapped
				' to their argument. Plain types such as String are used directly.
				If p.PropertyType.IsGenericType Then
					' Worked example: a nullable Int32 property's type prints as
					' "System.Nullable`1[System.Int32]". Substring from "[" gives
					' "[System.Int32]", and removing both brackets leaves "System.Int32".
					' Type.GetType then resolves that name without throwing and ignoring case.
					' Core types such as Int32, DateTime, Decimal and Boolean resolve this way.
					dt.Columns.Add(New DataColumn(p.Name, [Type].GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					' Non-generic properties keep their declared type, so string properties
					' produce String columns.
					dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
				End If
			Next
            ' One DataRow is produced per list element, in list order, so the table's row count
            ' equals the list's count.
            For j As Integer = 0 To b_clientList.Count - 1
                Dim client As b_Client = b_clientList(j)
				dr = dt.NewRow()
                ' The same cached property array drives every row, so each row fills the same
                ' columns that were created above.
                For Each pi As PropertyInfo In props
					' A property returning Nothing, whether a null string or a nullable without a
					' value, is stored as DBNull.Value, the DataTable's representation of a
					' missing value. ToListOfObjects maps it back to Nothing.
					If pi.GetValue(client, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(client, Nothing)
					End If
				Next
				' NewRow only creates a row matching the table's schema. The row is not part of dt
				' until it is added here.
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			props = Nothing
			return dt
		End Function
	End Class
End Namespace
