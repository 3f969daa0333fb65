#Region "Namespace"
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.DataAccessLayer
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Maps rows of the p_SocietyMember table to and from p_SocietyMember objects through shared
	''' methods for insert, update, delete and retrieval, built on the Enterprise Library Database
	''' abstraction. Each operation has several short overloads that fill in defaults and forward to
	''' one full overload. That overload resolves the database from a named connection string, or
	''' the configured default when the name is empty, and builds parameterized SQL text. It then
	''' runs the command either on its own connection or inside the caller's transaction. Update and
	''' Delete target one row by SocietyMemberId unless a raw criteria string replaces the where
	''' clause, and Retrieve appends criteria the same way before BuildList turns the reader into
	''' objects. Two reflection helpers convert between object lists and DataTables by matching
	''' public property names to column names.
	''' </summary>
	Public Class p_SocietyMemberDalc

		''' <summary>
		''' Uses the default connection and no transaction. Nothing is passed where the full
		''' overload expects the ByRef key, so the generated SocietyMemberId is thrown away; callers
		''' who need the new key use an overload that takes SocietyMemberId.
		''' </summary>
		Public Shared Sub Insert(ByVal p_societymember As p_SocietyMember)
            Insert(p_societymember, Nothing, String.Empty, Nothing)
		End Sub

        Public Shared Sub Insert(ByVal p_societymember As p_SocietyMember, ByVal connectionStringName As String)
            Insert(p_societymember, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Same as the basic insert, but the key produced by scope_identity is written back into
        ''' SocietyMemberId once the command has run.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_societymember As p_SocietyMember, ByRef SocietyMemberId As Integer)
            Insert(p_societymember, Nothing, String.Empty, SocietyMemberId)
        End Sub

        Public Shared Sub Insert(ByVal p_societymember As p_SocietyMember, ByVal connectionStringName As String, ByRef SocietyMemberId As Integer)
            Insert(p_societymember, Nothing, connectionStringName, SocietyMemberId)
        End Sub

        ''' <summary>
        ''' Empty connection name means the default database object is created, but the command
        ''' itself runs on the transaction's connection, so the insert commits or rolls back with
        ''' the caller's other work.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_societymember As p_SocietyMember, ByVal transaction As DbTransaction, ByRef SocietyMemberId As Integer)
            Insert(p_societymember, transaction, String.Empty, SocietyMemberId)
        End Sub


        Public Shared Sub Insert(ByVal p_societymember As p_SocietyMember, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(p_societymember, transaction, connectionStringName, Nothing)
           
        End Sub

		Public Shared Sub Insert(ByVal p_societymember As p_SocietyMember, ByVal transaction As DbTransaction)
            Insert(p_societymember, transaction, String.Empty, Nothing)
		End Sub

        ''' <summary>
        ''' Full insert that the other Insert overloads forward to. It writes all twenty-one mapped
        ''' columns in one statement and returns the key the database generates through
        ''' SocietyMemberId. p_societymember must not be Nothing, since every property is read
        ''' unconditionally.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_societymember As p_SocietyMember, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SocietyMemberId As Integer)
            Dim db As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so most
            ' callers never pass a name.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

			Dim cmd As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder

			sqlQuery.Append("insert into p_SocietyMember(")
			' The order of this column list must match the order of the placeholders appended
			' below; swapping one side only would store values in the wrong columns.
			' SocietyMemberId is not listed because its value comes from the database.
			sqlQuery.Append("[ApplicantId], [SocietyMemberTypeId], [Name], [Designation], [Address1], [Address2], [Address3], [Address4], [Address5], [PhoneNo1], [PhoneNo2], [PhoneNo3], [PhoneNo4], [Gender], [DOB], [Education], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")
			' BuildParameterName adds the provider's prefix, for example ApplicantId becomes
			' @ApplicantId on SQL Server. The same call is used when adding each parameter, so
			' placeholder and parameter names always agree.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("ApplicantId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SocietyMemberTypeId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Name"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Designation"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address1"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address2"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address3"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address4"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address5"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PhoneNo1"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PhoneNo2"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PhoneNo3"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PhoneNo4"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Gender"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("DOB"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Education"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")

			' Running in the same batch lets scope_identity return the identity produced by this
			' insert. ExecuteScalar then picks up that single value from the select, because the
			' insert itself returns no result set.
			sqlQuery.Append(" select scope_identity()")
			cmd = db.GetSqlStringCommand(sqlQuery.ToString())

		' A Nullable without a value is sent as DBNull so the column becomes NULL. A set value is
		' boxed as its underlying Integer, which matches DbType.Int32.
		Dim objApplicantId As Object
		If (p_societymember.ApplicantId.HasValue) Then
			objApplicantId = p_societymember.ApplicantId
		Else
			objApplicantId = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, objApplicantId)
		Dim objSocietyMemberTypeId As Object
		If (p_societymember.SocietyMemberTypeId.HasValue) Then
			objSocietyMemberTypeId = p_societymember.SocietyMemberTypeId
		Else
			objSocietyMemberTypeId = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("SocietyMemberTypeId"), DbType.Int32, objSocietyMemberTypeId)
		' Nothing strings become NULL, while an empty string is stored as an empty string. The
		' same pattern repeats for every string column below.
		Dim objName As Object
		If (Not p_societymember.Name Is Nothing) Then
			objName = p_societymember.Name
		Else
			objName = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, objName)
		Dim objDesignation As Object
		If (Not p_societymember.Designation Is Nothing) Then
			objDesignation = p_societymember.Designation
		Else
			objDesignation = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Designation"), DbType.String, objDesignation)
		Dim objAddress1 As Object
		If (Not p_societymember.Address1 Is Nothing) Then
			objAddress1 = p_societymember.Address1
		Else
			objAddress1 = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Address1"), DbType.String, objAddress1)
		Dim objAddress2 As Object
		If (Not p_societymember.Address2 Is Nothing) Then
			objAddress2 = p_societymember.Address2
		Else
			objAddress2 = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Address2"), DbType.String, objAddress2)
		Dim objAddress3 As Object
		If (Not p_societymember.Address3 Is Nothing) Then
			objAddress3 = p_societymember.Address3
		Else
			objAddress3 = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Address3"), DbType.String, objAddress3)
		Dim objAddress4 As Object
		If (Not p_societymember.Address4 Is Nothing) Then
			objAddress4 = p_societymember.Address4
		Else
			objAddress4 = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Address4"), DbType.String, objAddress4)
		Dim objAddress5 As Object
		If (Not p_societymember.Address5 Is Nothing) Then
			objAddress5 = p_societymember.Address5
		Else
			objAddress5 = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Address5"), DbType.String, objAddress5)
		Dim objPhoneNo1 As Object
		If (Not p_societymember.PhoneNo1 Is Nothing) Then
			objPhoneNo1 = p_societymember.PhoneNo1
		Else
			objPhoneNo1 = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("PhoneNo1"), DbType.String, objPhoneNo1)
		Dim objPhoneNo2 As Object
		If (Not p_societymember.PhoneNo2 Is Nothing) Then
			objPhoneNo2 = p_societymember.PhoneNo2
		Else
			objPhoneNo2 = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("PhoneNo2"), DbType.String, objPhoneNo2)
		Dim objPhoneNo3 As Object
		If (Not p_societymember.PhoneNo3 Is Nothing) Then
			objPhoneNo3 = p_societymember.PhoneNo3
		Else
			objPhoneNo3 = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("PhoneNo3"), DbType.String, objPhoneNo3)
		Dim objPhoneNo4 As Object
		If (Not p_societymember.PhoneNo4 Is Nothing) Then
			objPhoneNo4 = p_societymember.PhoneNo4
		Else
			objPhoneNo4 = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("PhoneNo4"), DbType.String, objPhoneNo4)
		Dim objGender As Object
		If (p_societymember.Gender.HasValue) Then
			objGender = p_societymember.Gender
		Else
			objGender = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Gender"), DbType.Int32, objGender)
		' Unlike Update, no DateTime.MinValue or Int32.MinValue check is made here. Any value
		' present is written exactly as given.
		Dim objDOB As Object
		If (p_societymember.DOB.HasValue) Then
			objDOB = p_societymember.DOB
		Else
			objDOB = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("DOB"), DbType.DateTime, objDOB)
		Dim objEducation As Object
		If (Not p_societymember.Education Is Nothing) Then
			objEducation = p_societymember.Education
		Else
			objEducation = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Education"), DbType.String, objEducation)
		Dim objRemarks As Object
		If (Not p_societymember.Remarks Is Nothing) Then
			objRemarks = p_societymember.Remarks
		Else
			objRemarks = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, objRemarks)
		' Audit fields are taken from the object as supplied; nothing in this method fills in the
		' creator or timestamps.
		Dim objCreatedBy As Object
		If (p_societymember.CreatedBy.HasValue) Then
			objCreatedBy = p_societymember.CreatedBy
		Else
			objCreatedBy = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objCreatedBy)
		Dim objCreatedOn As Object
		If (p_societymember.CreatedOn.HasValue) Then
			objCreatedOn = p_societymember.CreatedOn
		Else
			objCreatedOn = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objCreatedOn)
		Dim objLastModifiedBy As Object
		If (p_societymember.LastModifiedBy.HasValue) Then
			objLastModifiedBy = p_societymember.LastModifiedBy
		Else
			objLastModifiedBy = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objLastModifiedBy)
		Dim objLastModifiedOn As Object
		If (p_societymember.LastModifiedOn.HasValue) Then
			objLastModifiedOn = p_societymember.LastModifiedOn
		Else
			objLastModifiedOn = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objLastModifiedOn)

			Try
                ' With no transaction, the Database object supplies and manages its own
                ' connection. With one, the command runs on the transaction's connection.
                If transaction Is Nothing Then
                   ' CInt turns the numeric value from scope_identity into an Integer, for example
                   ' a decimal 42 becomes 42.
                   SocietyMemberId = CInt(db.ExecuteScalar(cmd))
                Else
                    SocietyMemberId = CInt(db.ExecuteScalar(cmd, transaction))
                End If

			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. A transaction's
				' connection belongs to the caller and must stay open for later commands and the
				' commit.
				If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
					cmd.Connection.Close()
				End If
			End Try
		End Sub

		''' <summary>
		''' Passes Nothing as criteria, so the row is matched by p_societymember.SocietyMemberId on
		''' the default connection.
		''' </summary>
		Public Shared Function Update(ByVal p_societymember As p_SocietyMember) As Int32
			Dim retVal As Integer = Update(p_societymember, Nothing, Nothing, String.Empty)
            Return retVal
		End Function

		Public Shared Function Update(ByVal p_societymember As p_SocietyMember, ByVal transaction As DbTransaction) As Int32
			Dim retVal As Integer = Update(p_societymember, Nothing, transaction, String.Empty)
			Return retVal
		End Function

        Public Shared Function Update(ByVal p_societymember As p_SocietyMember, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim retVal As Integer = Update(p_societymember, Nothing, transaction, connectionStringName)
            Return retVal
        End Function

		''' <summary>
		''' A non-empty criteria replaces the key condition, and the object's SocietyMemberId is
		''' then ignored. The same field values can therefore be applied to many rows at once.
		''' </summary>
		Public Shared Function Update(ByVal p_societymember As p_SocietyMember, ByVal criteria As String) As Int32
			Dim retVal As Integer = Update(p_societymember, criteria, Nothing, String.Empty)
			Return retVal
		End Function

		Public Shared Function Update(ByVal p_societymember As p_SocietyMember, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Dim retVal As Integer = Update(p_societymember, criteria, Nothing, connectionStringName)
			Return retVal
		End Function

		Public Shared Function Update(ByVal p_societymember As p_SocietyMember, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Dim retVal As Integer = Update(p_societymember, criteria, transaction, String.Empty)
			Return retVal
		End Function

        ''' <summary>
        ''' Full update that the other Update overloads forward to. It sets only the columns the
        ''' object carries a value for and returns the number of rows affected. If no field is set,
        ''' it returns 0 without contacting the database.
        ''' </summary>
        Public Shared Function Update(ByVal p_societymember As p_SocietyMember, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim cmd As DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder

            ' Each field with a value adds a "Column = placeholder" pair. A comma is written only
            ' when the builder already holds text, so the first pair has no leading comma.
            If (p_societymember.ApplicantId.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("ApplicantId = {0}", db.BuildParameterName("ApplicantId"))
            End If

            If (p_societymember.SocietyMemberTypeId.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("SocietyMemberTypeId = {0}", db.BuildParameterName("SocietyMemberTypeId"))
            End If

            ' For strings, Nothing means leave the column unchanged, so this method cannot set a
            ' string column to NULL. An empty string overwrites the column with an empty string.
            If (Not p_societymember.Name Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If

            If (Not p_societymember.Designation Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Designation = {0}", db.BuildParameterName("Designation"))
            End If

            If (Not p_societymember.Address1 Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Address1 = {0}", db.BuildParameterName("Address1"))
            End If

            If (Not p_societymember.Address2 Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Address2 = {0}", db.BuildParameterName("Address2"))
            End If

            If (Not p_societymember.Address3 Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Address3 = {0}", db.BuildParameterName("Address3"))
            End If

            If (Not p_societymember.Address4 Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Address4 = {0}", db.BuildParameterName("Address4"))
            End If

            If (Not p_societymember.Address5 Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Address5 = {0}", db.BuildParameterName("Address5"))
            End If

            If (Not p_societymember.PhoneNo1 Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("PhoneNo1 = {0}", db.BuildParameterName("PhoneNo1"))
            End If

            If (Not p_societymember.PhoneNo2 Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("PhoneNo2 = {0}", db.BuildParameterName("PhoneNo2"))
            End If

            If (Not p_societymember.PhoneNo3 Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("PhoneNo3 = {0}", db.BuildParameterName("PhoneNo3"))
            End If

            If (Not p_societymember.PhoneNo4 Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("PhoneNo4 = {0}", db.BuildParameterName("PhoneNo4"))
            End If

            ' Here HasValue means include the column; a value of Int32.MinValue still includes it
            ' but writes NULL, as handled where the parameters are added.
            If (p_societymember.Gender.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Gender = {0}", db.BuildParameterName("Gender"))
            End If

            If (p_societymember.DOB.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("DOB = {0}", db.BuildParameterName("DOB"))
            End If

            If (Not p_societymember.Education Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Education = {0}", db.BuildParameterName("Education"))
            End If

            If (Not p_societymember.Remarks Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If (p_societymember.CreatedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If (p_societymember.CreatedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If (p_societymember.LastModifiedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If (p_societymember.LastModifiedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' This check runs before the prefix and where clause are added, so a length of 0 means
            ' the object had nothing to set.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' Example: if only Name and Gender are set, the text becomes "Name = @Name, Gender =
            ' @Gender  where SocietyMemberId = @SocietyMemberId", and the update prefix is added
            ' afterwards.
            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat("  where  SocietyMemberId = {0}", db.BuildParameterName("SocietyMemberId"))
            Else
                ' The criteria is appended verbatim as SQL text. It must be a valid condition over
                ' this table's columns, and no key parameter is added for it.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            ' The statement prefix is inserted only after the list is built, which lets the empty
            ' check above and the comma logic look only at the SET clauses.
            sqlQuery.Insert(0, "update p_SocietyMember set ")
            cmd = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Parameters are added under exactly the same conditions as the SET clauses, so each
            ' placeholder gets one parameter. Int32.MinValue acts as a marker that sends NULL, so
            ' a caller can clear an integer column.
            If (p_societymember.ApplicantId.HasValue) Then
                If (p_societymember.ApplicantId.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, p_societymember.ApplicantId)
                End If
            End If

            If (p_societymember.SocietyMemberTypeId.HasValue) Then
                If (p_societymember.SocietyMemberTypeId.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("SocietyMemberTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("SocietyMemberTypeId"), DbType.Int32, p_societymember.SocietyMemberTypeId)
                End If
            End If

            ' Strings have no NULL marker; when they are present, their value is sent as is.
            If (Not p_societymember.Name Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, p_societymember.Name)

            End If

            If (Not p_societymember.Designation Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("Designation"), DbType.String, p_societymember.Designation)

            End If

            If (Not p_societymember.Address1 Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("Address1"), DbType.String, p_societymember.Address1)

            End If

            If (Not p_societymember.Address2 Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("Address2"), DbType.String, p_societymember.Address2)

            End If

            If (Not p_societymember.Address3 Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("Address3"), DbType.String, p_societymember.Address3)

            End If

            If (Not p_societymember.Address4 Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("Address4"), DbType.String, p_societymember.Address4)

            End If

            If (Not p_societymember.Address5 Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("Address5"), DbType.String, p_societymember.Address5)

            End If

            If (Not p_societymember.PhoneNo1 Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("PhoneNo1"), DbType.String, p_societymember.PhoneNo1)

            End If

            If (Not p_societymember.PhoneNo2 Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("PhoneNo2"), DbType.String, p_societymember.PhoneNo2)

            End If

            If (Not p_societymember.PhoneNo3 Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("PhoneNo3"), DbType.String, p_societymember.PhoneNo3)

            End If

            If (Not p_societymember.PhoneNo4 Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("PhoneNo4"), DbType.String, p_societymember.PhoneNo4)

            End If

            ' Example: Gender = Int32.MinValue produces "Gender = @Gender" in the statement, with
            ' DBNull as the parameter value.
            If (p_societymember.Gender.HasValue) Then
                If (p_societymember.Gender.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("Gender"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("Gender"), DbType.Int32, p_societymember.Gender)
                End If
            End If

            If (p_societymember.DOB.HasValue) Then
                ' For DateTime, Nothing equals DateTime.MinValue, so a DOB set to MinValue clears
                ' the column instead of storing that date. CreatedOn and LastModifiedOn follow the
                ' same rule.
                If (p_societymember.DOB.Value = Nothing) Then
                    db.AddInParameter(cmd, db.BuildParameterName("DOB"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DOB"), DbType.DateTime, p_societymember.DOB)
                End If
            End If

            If (Not p_societymember.Education Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("Education"), DbType.String, p_societymember.Education)

            End If

            If (Not p_societymember.Remarks Is Nothing) Then

                db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_societymember.Remarks)

            End If

            If (p_societymember.CreatedBy.HasValue) Then
                If (p_societymember.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_societymember.CreatedBy)
                End If
            End If

            If (p_societymember.CreatedOn.HasValue) Then
                If (p_societymember.CreatedOn.Value = Nothing) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_societymember.CreatedOn)
                End If
            End If

            If (p_societymember.LastModifiedBy.HasValue) Then
                If (p_societymember.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_societymember.LastModifiedBy)
                End If
            End If

            If (p_societymember.LastModifiedOn.HasValue) Then
                If (p_societymember.LastModifiedOn.Value = Nothing) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_societymember.LastModifiedOn)
                End If
            End If
            ' The key parameter is added only when the key-based where clause was used. A criteria
            ' string has no placeholder for it.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(cmd, db.BuildParameterName("SocietyMemberId"), DbType.Int32, p_societymember.SocietyMemberId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows changed. Matching by key this is
                    ' 1 when the row exists and 0 when it does not.
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, a connection is closed only when this method owns it, never when
                ' it belongs to a caller's transaction.
                If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' Deletes the row whose SocietyMemberId matches the object, using the default connection.
        ''' </summary>
        Public Shared Function Delete(ByVal p_societymember As p_SocietyMember) As Int32
            Dim retVal As Integer = Delete(p_societymember, Nothing, Nothing, String.Empty)
            Return retVal
        End Function

        Public Shared Function Delete(ByVal p_societymember As p_SocietyMember, ByVal transaction As DbTransaction) As Int32
            Dim retVal As Integer = Delete(p_societymember, Nothing, transaction, String.Empty)
            Return retVal
        End Function


        Public Shared Function Delete(ByVal p_societymember As p_SocietyMember, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim retVal As Integer = Delete(p_societymember, Nothing, transaction, connectionStringName)
            Return retVal
        End Function

        ''' <summary>
        ''' These criteria overloads pass Nothing as the object, so criteria must be non-empty. The
        ''' key branch would read SocietyMemberId from that object.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Int32
            Dim retVal As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return retVal
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Dim retVal As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return retVal
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Dim retVal As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return retVal
        End Function

        ''' <summary>
        ''' Full delete that the other Delete overloads forward to. It removes either the row with
        ''' the object's key or every row matching criteria, and returns how many rows were deleted.
        ''' </summary>
        Public Shared Function Delete(ByVal p_societymember As p_SocietyMember, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder

            ' AppendFormat is given no placeholders here, so it behaves like Append.
            sqlQuery.AppendFormat("delete from p_SocietyMember")


            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat(" where SocietyMemberId =  {0}", db.BuildParameterName("SocietyMemberId"))
            Else
                ' The criteria is used verbatim, so one call can remove many rows. For example,
                ' "ApplicantId = 7" deletes every member linked to applicant 7.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlQuery.ToString())


            If (String.IsNullOrEmpty(criteria)) Then
                ' Only the key branch reads from p_societymember, which is why it may be Nothing
                ' when criteria is given.
                db.AddInParameter(cmd, db.BuildParameterName("SocietyMemberId"), DbType.Int32, p_societymember.SocietyMemberId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Selects every column and appends criteria verbatim after " where ". An empty criteria
        ''' returns the whole table. Unlike the write methods, this one takes no transaction.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_SocietyMember)
            Dim sqlQuery As String = "select * from p_SocietyMember"


            If (Not String.IsNullOrEmpty(criteria)) Then
                sqlQuery = sqlQuery & " where " & criteria
            End If

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try
                ' The raw text runs with no parameters. BuildList reads the reader to the end
                ' before the Finally block closes it, so the returned list is complete.
                dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closing here also covers the case where BuildList throws partway through the
                ' rows.
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of p_SocietyMember)
            Dim p_societymemberList As List(Of p_SocietyMember) = Retrieve(String.Empty, String.Empty)
            Return p_societymemberList
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_SocietyMember)
            Dim p_societymemberList As List(Of p_SocietyMember) = Retrieve(criteria, String.Empty)
            Return p_societymemberList
        End Function

        ''' <summary>
        ''' The integer is formatted into a criteria string, for example 15 gives "SocietyMemberId =
        ''' 15". Returns Nothing when no row matches, and the first row when more than one does.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal societymemberid As Integer, ByVal connectionStringName As String) As p_SocietyMember
            Dim p_societymemberList As List(Of p_SocietyMember) = Retrieve(String.Format("SocietyMemberId = {0}", societymemberid), connectionStringName)

            If p_societymemberList.Count = 0 Then
                Return Nothing
            Else
                Return p_societymemberList(0)
            End If

        End Function

        Public Shared Function RetrieveByKey(ByVal societymemberid As Integer) As p_SocietyMember
            Dim societyMember As p_SocietyMember = RetrieveByKey(societymemberid, String.Empty)
            Return societyMember
        End Function

        ''' <summary>
        ''' Builds one p_SocietyMember per row, reading columns by name. Each of the twenty-one
        ''' mapped columns plus SocietyMemberId must be in the result. A DBNull column leaves the
        ''' property at its default, which is Nothing for strings and nullable fields.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_SocietyMember)

            Dim p_societymemberList As List(Of p_SocietyMember) = New List(Of p_SocietyMember)

            ' Read moves forward only, so this loop leaves the reader fully consumed; it cannot be
            ' read again afterwards.
            While dataReader.Read()
                Dim societyMember As p_SocietyMember = New p_SocietyMember()

                If Not IsDBNull(dataReader("SocietyMemberId")) Then

                    societyMember.SocietyMemberId = CType(dataReader("SocietyMemberId"), Integer)

                End If

                If Not IsDBNull(dataReader("ApplicantId")) Then

                    societyMember.ApplicantId = CType(dataReader("ApplicantId"), Integer)

                End If

                If Not IsDBNull(dataReader("SocietyMemberTypeId")) Then

                    societyMember.SocietyMemberTypeId = CType(dataReader("SocietyMemberTypeId"), Integer)

                End If

                If Not IsDBNull(dataReader("Name")) Then

                    societyMember.Name = CType(dataReader("Name"), String)

                End If

                If Not IsDBNull(dataReader("Designation")) Then

                    societyMember.Designation = CType(dataReader("Designation"), String)

                End If

                If Not IsDBNull(dataReader("Address1")) Then

                    societyMember.Address1 = CType(dataReader("Address1"), String)

                End If

                If Not IsDBNull(dataReader("Address2")) Then

                    societyMember.Address2 = CType(dataReader("Address2"), String)

                End If

                If Not IsDBNull(dataReader("Address3")) Then

                    societyMember.Address3 = CType(dataReader("Address3"), String)

                End If

                If Not IsDBNull(dataReader("Address4")) Then

                    societyMember.Address4 = CType(dataReader("Address4"), String)

                End If

                If Not IsDBNull(dataReader("Address5")) Then

                    societyMember.Address5 = CType(dataReader("Address5"), String)

                End If

                If Not IsDBNull(dataReader("PhoneNo1")) Then

                    societyMember.PhoneNo1 = CType(dataReader("PhoneNo1"), String)

                End If

                If Not IsDBNull(dataReader("PhoneNo2")) Then

                    societyMember.PhoneNo2 = CType(dataReader("PhoneNo2"), String)

                End If

                If Not IsDBNull(dataReader("PhoneNo3")) Then

                    societyMember.PhoneNo3 = CType(dataReader("PhoneNo3"), String)

                End If

                If Not IsDBNull(dataReader("PhoneNo4")) Then

                    societyMember.PhoneNo4 = CType(dataReader("PhoneNo4"), String)

                End If

                ' Gender is read as an Integer to match the DbType.Int32 used when writing it.
                If Not IsDBNull(dataReader("Gender")) Then

                    societyMember.Gender = CType(dataReader("Gender"), Integer)

                End If

                If Not IsDBNull(dataReader("DOB")) Then

                    societyMember.DOB = CType(dataReader("DOB"), DateTime)

                End If

                If Not IsDBNull(dataReader("Education")) Then

                    societyMember.Education = CType(dataReader("Education"), String)

                End If

                If Not IsDBNull(dataReader("Remarks")) Then

                    societyMember.Remarks = CType(dataReader("Remarks"), String)

                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then

                    societyMember.CreatedBy = CType(dataReader("CreatedBy"), Integer)

                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then

                    societyMember.CreatedOn = CType(dataReader("CreatedOn"), DateTime)

                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then

                    societyMember.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)

                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then

                    societyMember.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

                End If


                ' Every row is added, even one whose columns were all NULL.
                p_societymemberList.Add(societyMember)
            End While

            Return p_societymemberList

        End Function

        ''' <summary>
        ''' Converts DataTable rows to objects by reflection. Every public property of
        ''' p_SocietyMember must have a column of the same name, because row(info.Name) throws for a
        ''' column that is not there.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_SocietyMember)
            ' An empty table gives Nothing rather than an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then Return Nothing
            Dim p_societymemberlist As List(Of p_SocietyMember) = New List(Of p_SocietyMember)()
            Dim p_societymemberObject As p_SocietyMember = New p_SocietyMember()
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim properties() As PropertyInfo = p_societymemberObject.GetType().GetProperties()

            For Each row As DataRow In dt.Rows
                ' A new object is created for each row so the list entries do not share state.
                p_societymemberObject = New p_SocietyMember()

                For Each info As PropertyInfo In properties

                    ' DBNull is turned into Nothing, which leaves a nullable property without a
                    ' value and a string property as Nothing.
                    If (row(info.Name) Is DBNull.Value) Then
                        info.SetValue(p_societymemberObject, Nothing, Nothing)
                    Else
                        ' The cell value is assigned with no conversion, so its type must fit the
                        ' property. For example, an Int32 cell fits a Nullable(Of Integer)
                        ' property, but an Int64 cell would not.
                        info.SetValue(p_societymemberObject, row(info.Name), Nothing)
                    End If


                Next

                p_societymemberlist.Add(p_societymemberObject)
            Next

            p_societymemberObject = Nothing
            properties = Nothing

            Return p_societymemberlist

        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per object. It is the
        ''' reverse of ToListOfObjects, so a table produced here can be read back by it.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_societymemberList As List(Of p_SocietyMember)) As DataTable

            ' An empty list gives Nothing, not an empty table.
            If p_societymemberList.Count = 0 Then Return Nothing
            ' Column names and types come from the first element; every element is a
            ' p_SocietyMember, so they share the same properties.
            Dim properties() As PropertyInfo = p_societymemberList(0).GetType().GetProperties()
            Dim table As DataTable = New DataTable()
            Dim newRow As DataRow
            Dim index As Integer = 0

            While (index < properties.Length)
                Dim info As PropertyInfo = properties(index)

                ' DataColumn does not accept Nullable types, so the inner type is recovered from
                ' the type's name. Example: "System.Nullable`1[System.Int32]" is cut at "[" to
                ' "[System.Int32]", the brackets are removed, and Type.GetType resolves
                ' "System.Int32" without throwing and ignoring case.
                If info.PropertyType.IsGenericType Then
                    table.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    table.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If

                index = index + 1
            End While

            index = 0

            While index < p_societymemberList.Count
                Dim societyMember As p_SocietyMember = p_societymemberList(index)
                newRow = table.NewRow()

                ' The inner loop uses the same property array as the columns, so each assignment
                ' below targets a column that already exists.
                For i As Integer = 0 To properties.Length - 1
                    Dim info As PropertyInfo = properties(i)

                    ' A Nullable without a value boxes to Nothing, so empty numeric and date
                    ' fields become DBNull just like Nothing strings.
                    If info.GetValue(societyMember, Nothing) Is Nothing Then
                        newRow(info.Name) = DBNull.Value
                    Else
                        newRow(info.Name) = info.GetValue(societyMember, Nothing)
                    End If

                Next

                table.Rows.Add(newRow)
                index = index + 1
            End While

            newRow = Nothing
            properties = Nothing

            Return table
        End Function


	End Class
End Namespace
