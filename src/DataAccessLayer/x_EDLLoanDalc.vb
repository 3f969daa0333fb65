Imports System.Text
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.Common
Imports System.Reflection

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
	''' <summary>
	''' Static data-access helpers for the x_EDLLoan table. Each public operation resolves a
	''' Database from a connection string name, builds SQL text with named parameters, and runs it
	''' either on its own connection or inside a transaction the caller passes in. Every overload
	''' funnels into one full-signature Insert, Update or Delete method, so behaviour changes belong
	''' there.
	''' </summary>
	Public Class x_EDLLoanDalc

#Region "Insert methods"

        ''' <summary>
        ''' Default connection, no transaction; the generated key is written to a local and
        ''' discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloan As x_EDLLoan)
            Dim EDLLoanId As Integer = 0
            Insert(x_edlloan, Nothing, String.Empty, EDLLoanId)
		End Sub

        ''' <summary>
        ''' Same as the plain insert, but against the named connection string; the generated key is
        ''' discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloan As x_EDLLoan, ByVal connectionStringName As String)
            Dim EDLLoanId As Integer = 0
            Insert(x_edlloan, Nothing, connectionStringName, EDLLoanId)
        End Sub

        ''' <summary>
        ''' Because EDLLoanId is ByRef, the caller's variable receives the identity value the
        ''' database generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloan As x_EDLLoan, ByRef EDLLoanId As Integer)
            Insert(x_edlloan, Nothing, String.Empty, EDLLoanId)
        End Sub

        Public Shared Sub Insert(ByVal x_edlloan As x_EDLLoan, ByVal connectionStringName As String, ByRef EDLLoanId As Integer)
            Insert(x_edlloan, Nothing, connectionStringName, EDLLoanId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction on the default connection and hands back the
        ''' generated key through EDLLoanId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloan As x_EDLLoan, ByVal transaction As DbTransaction, ByRef EDLLoanId As Integer)
            Insert(x_edlloan, transaction, String.Empty, EDLLoanId)
        End Sub

        ''' <summary>
        ''' Transaction and named connection, with the generated key discarded; the transaction is
        ''' expected to belong to a connection that matches that name.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloan As x_EDLLoan, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim EDLLoanId As Integer = 0
            Insert(x_edlloan, transaction, connectionStringName, EDLLoanId)
		End Sub

        Public Shared Sub Insert(ByVal x_edlloan As x_EDLLoan, ByVal transaction As DbTransaction)
            Dim EDLLoanId As Integer = 0
            Insert(x_edlloan, transaction, String.Empty, EDLLoanId)
		End Sub


        ''' <summary>
        ''' Inserts one row from the object's properties and returns the new key through EDLLoanId.
        ''' EDLLoanId is not in the column list, so the database assigns it, and the trailing select
        ''' reads it back in the same batch.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_edlloan As x_EDLLoan, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EDLLoanId As Integer)

			Dim db As Database
            ' A null or empty name falls back to ConfigManager.ConnectionStringName. The Update,
            ' Delete and Retrieve methods use the same rule.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


			Dim dbCommand As DbCommand
			Dim value As Object

            ' The column list here and the parameter list below must stay in the same order and
            ' the same count (15). A mismatch shifts values into the wrong columns or makes the
            ' statement fail.
            Dim strInsert As New StringBuilder("insert into x_EDLLoan(")
            strInsert.Append("[EDLId], [PMIId], [ApplicationDate], [Location], [HousingEstate], [Tenor], [TenorUnit], [Remarks], [ReviewedBy], [IsLocked], [Recommended], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            strInsert.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, for example @EDLId on SQL
            ' Server. The same call is used again when the parameters are added, so the names in
            ' the text and in the collection match.
            strInsert.AppendFormat("{0}", db.BuildParameterName("EDLId"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("PMIId"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("ApplicationDate"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("Location"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("HousingEstate"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("Tenor"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("TenorUnit"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("ReviewedBy"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("IsLocked"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("Recommended"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            strInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            strInsert.Append(")")

			' scope_identity() returns the identity created by this insert in the current scope,
			' and ExecuteScalar reads it as the first column of the first row.
			strInsert.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(strInsert.ToString())

			' A Nothing property is sent as DBNull, so the column is stored as NULL rather than
			' left out of the insert.
			If x_edlloan.EDLId IsNot Nothing Then
				value = x_edlloan.EDLId
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("EDLId"), DbType.Int32, value)

			If x_edlloan.PMIId IsNot Nothing Then
				value = x_edlloan.PMIId
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("PMIId"), DbType.Int32, value)

			' DateTime.MinValue counts as "no date" as well as Nothing, so an unset date is stored
			' as NULL instead of year 1. The same test is applied to CreatedOn and LastModifiedOn.
			If x_edlloan.ApplicationDate IsNot Nothing AndAlso x_edlloan.ApplicationDate.Value <> DateTime.MinValue Then
				value = x_edlloan.ApplicationDate
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, value)

			If x_edlloan.Location IsNot Nothing Then
				value = x_edlloan.Location
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Location"), DbType.String, value)

			If x_edlloan.HousingEstate IsNot Nothing Then
				value = x_edlloan.HousingEstate
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("HousingEstate"), DbType.String, value)

			If x_edlloan.Tenor IsNot Nothing Then
				value = x_edlloan.Tenor
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Tenor"), DbType.Int32, value)

			If x_edlloan.TenorUnit IsNot Nothing Then
				value = x_edlloan.TenorUnit
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("TenorUnit"), DbType.Int32, value)

			If x_edlloan.Remarks IsNot Nothing Then
				value = x_edlloan.Remarks
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, value)

			If x_edlloan.ReviewedBy IsNot Nothing Then
				value = x_edlloan.ReviewedBy
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("ReviewedBy"), DbType.Int32, value)

			If x_edlloan.IsLocked IsNot Nothing Then
				value = x_edlloan.IsLocked
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("IsLocked"), DbType.Boolean, value)

			If x_edlloan.Recommended IsNot Nothing Then
				value = x_edlloan.Recommended
			Else
				value = DBNull.Value
			End If

			' Recommended is sent as DbType.Decimal. Unlike the dates, it has no MinValue check
			' here, so only Nothing becomes NULL.
			db.AddInParameter(dbCommand, db.BuildParameterName("Recommended"), DbType.Decimal, value)

			If x_edlloan.CreatedBy IsNot Nothing Then
				value = x_edlloan.CreatedBy
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

			If x_edlloan.CreatedOn IsNot Nothing AndAlso x_edlloan.CreatedOn.Value <> DateTime.MinValue Then
				value = x_edlloan.CreatedOn
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

			If x_edlloan.LastModifiedBy IsNot Nothing Then
				value = x_edlloan.LastModifiedBy
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

			If x_edlloan.LastModifiedOn IsNot Nothing AndAlso x_edlloan.LastModifiedOn.Value <> DateTime.MinValue Then
				value = x_edlloan.LastModifiedOn
			Else
				value = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)


			Try
				If transaction Is Nothing Then
                    ' scope_identity() yields a numeric value; CInt converts it to the Integer
                    ' key, e.g. 42D becomes 42.
                    EDLLoanId = CInt(db.ExecuteScalar(dbCommand))
				Else
                    EDLLoanId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was supplied. A caller's
				' transaction keeps using its connection, so it is left open for that caller to
				' commit or roll back.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = Data.ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try


		End Sub

#End Region

#Region "Update methods "

		''' <summary>
		''' Updates the row whose EDLLoanId matches the object, on the default connection and with
		''' no transaction.
		''' </summary>
		Public Shared Function Update(ByVal x_edlloan As x_EDLLoan) As Integer
			Return Update(x_edlloan, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_edlloan As x_EDLLoan, ByVal transaction As DbTransaction) As Integer

			Return Update(x_edlloan, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_edlloan As x_EDLLoan, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Return Update(x_edlloan, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' criteria replaces the default key match and is appended verbatim after "where", so it
		''' must be valid SQL for this table.
		''' </summary>
		Public Shared Function Update(ByVal x_edlloan As x_EDLLoan, ByVal criteria As String) As Integer

			Return Update(x_edlloan, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_edlloan As x_EDLLoan, ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Update(x_edlloan, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_edlloan As x_EDLLoan, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Update(x_edlloan, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Builds a partial UPDATE that sets only the properties that are not Nothing and returns
		''' the number of rows affected. Nothing means "leave unchanged". To clear a column, the
		''' caller sets a sentinel value: Integer.MinValue, DateTime.MinValue or Decimal.MinValue.
		''' String and Boolean properties have no sentinel, so they cannot be set to NULL through
		''' this method.
		''' </summary>
		Public Shared Function Update(ByVal x_edlloan As x_EDLLoan, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

			Dim dbCommand As DbCommand
			Dim strUpdate As StringBuilder = New StringBuilder()



			' Each block below adds one "Column = @param" assignment, but only for a property that
			' has a value.
			If x_edlloan.EDLId IsNot Nothing Then

				' The buffer is empty only before the first assignment, so a comma goes in front
				' of the second and every later assignment.
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("EDLId = {0}", db.BuildParameterName("EDLId"))
			End If

			If x_edlloan.PMIId IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("PMIId = {0}", db.BuildParameterName("PMIId"))
			End If

			' A date equal to DateTime.MinValue still gets an assignment here; the parameter
			' section below sends it as NULL.
			If x_edlloan.ApplicationDate IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("ApplicationDate = {0}", db.BuildParameterName("ApplicationDate"))
			End If

			If x_edlloan.Location IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("Location = {0}", db.BuildParameterName("Location"))
			End If

			If x_edlloan.HousingEstate IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("HousingEstate = {0}", db.BuildParameterName("HousingEstate"))
			End If

			If x_edlloan.Tenor IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("Tenor = {0}", db.BuildParameterName("Tenor"))
			End If

			If x_edlloan.TenorUnit IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("TenorUnit = {0}", db.BuildParameterName("TenorUnit"))
			End If

			If x_edlloan.Remarks IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If

			If x_edlloan.ReviewedBy IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("ReviewedBy = {0}", db.BuildParameterName("ReviewedBy"))
			End If

			If x_edlloan.IsLocked IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("IsLocked = {0}", db.BuildParameterName("IsLocked"))
			End If

			If x_edlloan.Recommended IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("Recommended = {0}", db.BuildParameterName("Recommended"))
			End If

			If x_edlloan.CreatedBy IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If x_edlloan.CreatedOn IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If x_edlloan.LastModifiedBy IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If x_edlloan.LastModifiedOn IsNot Nothing Then

				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
				   strUpdate.Append(", ")
				End If

				strUpdate.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If


			' If no property was set, there is nothing to update, so the method returns 0 without
			' opening a connection.
			If strUpdate.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				' Example: with only Tenor = 12 and Remarks set, and no criteria, the final text
				' is "update x_EDLLoan set Tenor = @Tenor, Remarks = @Remarks  where  EDLLoanId =
				' @EDLLoanId".
				strUpdate.AppendFormat("  where  EDLLoanId = {0}", db.BuildParameterName("EDLLoanId"))
			Else
				strUpdate.AppendFormat(" where {0}", criteria)
			End If

			' The "update ... set" prefix is inserted only now, because the earlier emptiness
			' checks on strUpdate rely on it holding nothing but assignments.
			strUpdate.Insert(0, "update x_EDLLoan set ")
			dbCommand = db.GetSqlStringCommand(strUpdate.ToString())

            ' Parameters are added under the same conditions as the SET clauses above, so every
            ' placeholder in the text has a matching parameter. Integer.MinValue is turned into
            ' NULL, e.g. EDLId = Integer.MinValue produces "EDLId = @EDLId" bound to DBNull.
            If x_edlloan.EDLId IsNot Nothing Then
                If x_edlloan.EDLId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EDLId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EDLId"), DbType.Int32, x_edlloan.EDLId)
                End If
            End If

            If x_edlloan.PMIId IsNot Nothing Then
                If x_edlloan.PMIId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PMIId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PMIId"), DbType.Int32, x_edlloan.PMIId)
                End If
            End If

            If x_edlloan.ApplicationDate IsNot Nothing Then
                If x_edlloan.ApplicationDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, x_edlloan.ApplicationDate)
                End If
            End If

            ' A string is sent as given, including an empty string; only Nothing skips the column.
            If x_edlloan.Location IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Location"), DbType.String, x_edlloan.Location)
            End If

            If x_edlloan.HousingEstate IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("HousingEstate"), DbType.String, x_edlloan.HousingEstate)
            End If

            If x_edlloan.Tenor IsNot Nothing Then
                If x_edlloan.Tenor.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Tenor"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Tenor"), DbType.Int32, x_edlloan.Tenor)
                End If
            End If

            If x_edlloan.TenorUnit IsNot Nothing Then
                If x_edlloan.TenorUnit.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TenorUnit"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TenorUnit"), DbType.Int32, x_edlloan.TenorUnit)
                End If
            End If

            If x_edlloan.Remarks IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_edlloan.Remarks)
            End If

            If x_edlloan.ReviewedBy IsNot Nothing Then
                If x_edlloan.ReviewedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ReviewedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ReviewedBy"), DbType.Int32, x_edlloan.ReviewedBy)
                End If
            End If

            ' A Boolean has no "clear" sentinel, so True and False are the only values this method
            ' can write.
            If x_edlloan.IsLocked IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsLocked"), DbType.Boolean, x_edlloan.IsLocked)
            End If

            ' Decimal.MinValue is the sentinel that stores NULL in Recommended.
            If x_edlloan.Recommended IsNot Nothing Then
                If x_edlloan.Recommended.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Recommended"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Recommended"), DbType.Decimal, x_edlloan.Recommended)
                End If
            End If

            If x_edlloan.CreatedBy IsNot Nothing Then
                If x_edlloan.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_edlloan.CreatedBy)
                End If
            End If

            If x_edlloan.CreatedOn IsNot Nothing Then
                If x_edlloan.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_edlloan.CreatedOn)
                End If
            End If

            If x_edlloan.LastModifiedBy IsNot Nothing Then
                If x_edlloan.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_edlloan.LastModifiedBy)
                End If
            End If

            If x_edlloan.LastModifiedOn IsNot Nothing Then
                If x_edlloan.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_edlloan.LastModifiedOn)
                End If
            End If

			' The key parameter is bound only when the default where clause was used. With custom
			' criteria, the object's EDLLoanId is ignored.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanId"), DbType.Int32, x_edlloan.EDLLoanId)
			End If

			Dim count As Integer
			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the UPDATE changed. With custom
					' criteria this can be more than one, and it is 0 when no row matched.
					count = db.ExecuteNonQuery(dbCommand)
				Else
					count = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed only when the method did not run inside a
				' caller's transaction.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = Data.ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

			Return count
		End Function

#End Region

#Region "Delete methods "

		''' <summary>
		''' Deletes the row whose EDLLoanId equals the object's key, on the default connection.
		''' </summary>
		Public Shared Function Delete(ByVal x_edlloan As x_EDLLoan) As Integer
			Return Delete(x_edlloan, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_edlloan As x_EDLLoan, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_edlloan, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_edlloan As x_EDLLoan, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Delete(x_edlloan, Nothing, transaction, connectionStringName)
		End Function
		''' <summary>
		''' These criteria-only overloads pass Nothing as the object. criteria must therefore be
		''' non-empty, because an empty one makes the main method read EDLLoanId from Nothing.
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

		''' <summary>
		''' Deletes by key when criteria is empty, otherwise by the raw criteria text, and returns
		''' the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal x_edlloan As x_EDLLoan, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

			Dim dbCommand As DbCommand
			Dim strDelete = New StringBuilder()

			strDelete.AppendFormat("delete from x_EDLLoan")
			' With no criteria, the statement is "delete from x_EDLLoan where EDLLoanId =
			' @EDLLoanId", and x_edlloan must not be Nothing.
			If String.IsNullOrEmpty(criteria) Then
				strDelete.AppendFormat(" where EDLLoanId =  {0}", db.BuildParameterName("EDLLoanId"))
			Else
				strDelete.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(strDelete.ToString())

			' The key parameter is added under the same condition as its placeholder, so the text
			' and the parameters stay in step.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanId"), DbType.Int32, x_edlloan.EDLLoanId)
			End If

			Dim count As Integer
			Try
				If transaction Is Nothing Then
					count = db.ExecuteNonQuery(dbCommand)
				Else
					count = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' When a transaction was supplied, its connection is left open for the caller, as
				' in Insert and Update.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing _
				 AndAlso dbCommand.Connection.State = Data.ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

			Return count
		End Function

#End Region

#Region "Retrieve methods "

		''' <summary>
		''' Runs "select *" with an optional where clause and maps every returned row into a list.
		''' An empty criteria returns the whole table; no order by is applied.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_EDLLoan)

			Dim sqlQuery As String = "select * from x_EDLLoan"
			If Not String.IsNullOrEmpty(criteria) Then
				' criteria is concatenated as raw SQL text, the same way Update and Delete use it.
				sqlQuery += " where " + criteria
			End If

			Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

			Dim dataReader As IDataReader = Nothing

			Try
				' This ExecuteReader overload takes no transaction, so Retrieve always reads
				' outside any caller's transaction.
				dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), IDataReader)

				' BuildList reads the reader to the end before this Return completes, so closing
				' the reader in Finally does not cut the list short.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed on both success and failure. IsClosed is checked so that a
				' reader that is already closed is not closed twice.
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Returns every row using the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(Of x_EDLLoan)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_EDLLoan)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Looks up a single row by primary key through Retrieve, returning Nothing when no row
		''' matches and the first row otherwise.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal edlloanid As Integer, ByVal connectionStringName As String) As x_EDLLoan

			' The key is formatted from an Integer, e.g. 7 produces the criteria "EDLLoanId = 7".
			Dim list As List(Of x_EDLLoan) = Retrieve(String.Format("EDLLoanId = {0}", edlloanid), connectionStringName)
			If list.Count = 0 Then
				Return Nothing
			End If

			Return list(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal edlloanid As Integer) As x_EDLLoan
			Return RetrieveByKey(edlloanid, String.Empty)
		End Function

#End Region

#Region "Helper method "

		''' <summary>
		''' Maps each reader row to a new x_EDLLoan by column name. A column missing from the result
		''' set makes the indexer throw, so the SELECT must return all 15 data columns plus
		''' EDLLoanId.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_EDLLoan)

			Dim x_edlloanList As List(Of x_EDLLoan) = New List(Of x_EDLLoan)()
			Dim x_edlloan As x_EDLLoan

			While (dataReader.Read())
				x_edlloan = New x_EDLLoan()

				' NULL columns are skipped, so the property keeps whatever default the x_EDLLoan
				' constructor gives it.
				If Not IsDBNull(dataReader("EDLLoanId")) Then
					x_edlloan.EDLLoanId = CInt(dataReader("EDLLoanId"))
				End If

				If Not IsDBNull(dataReader("EDLId")) Then
					x_edlloan.EDLId = CInt(dataReader("EDLId"))
				End If

				If Not IsDBNull(dataReader("PMIId")) Then
					x_edlloan.PMIId = CInt(dataReader("PMIId"))
				End If

				If Not IsDBNull(dataReader("ApplicationDate")) Then
					' CDate, CInt, CStr, CBool and CDec convert the boxed values; a column whose
					' type does not match its property throws an InvalidCastException here.
					x_edlloan.ApplicationDate = CDate(dataReader("ApplicationDate"))
				End If

				If Not IsDBNull(dataReader("Location")) Then
					x_edlloan.Location = CStr(dataReader("Location"))
				End If

				If Not IsDBNull(dataReader("HousingEstate")) Then
					x_edlloan.HousingEstate = CStr(dataReader("HousingEstate"))
				End If

				If Not IsDBNull(dataReader("Tenor")) Then
					x_edlloan.Tenor = CInt(dataReader("Tenor"))
				End If

				If Not IsDBNull(dataReader("TenorUnit")) Then
					x_edlloan.TenorUnit = CInt(dataReader("TenorUnit"))
				End If

				If Not IsDBNull(dataReader("Remarks")) Then
					x_edlloan.Remarks = CStr(dataReader("Remarks"))
				End If

				If Not IsDBNull(dataReader("ReviewedBy")) Then
					x_edlloan.ReviewedBy = CInt(dataReader("ReviewedBy"))
				End If

				If Not IsDBNull(dataReader("IsLocked")) Then
					x_edlloan.IsLocked = CBool(dataReader("IsLocked"))
				End If

				If Not IsDBNull(dataReader("Recommended")) Then
					x_edlloan.Recommended = CDec(dataReader("Recommended"))
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
					x_edlloan.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
					x_edlloan.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					x_edlloan.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					x_edlloan.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If


				' A new object is created on every pass, so each list entry is a separate
				' instance.
				x_edlloanList.Add(x_edlloan)
			End While

			Return x_edlloanList

		End Function

        ''' <summary>
        ''' Converts a DataTable back into x_EDLLoan objects by reflection, matching each public
        ''' property to a column with the same name.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_EDLLoan)
            ' An empty table returns Nothing, not an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim SampleColl As List(Of x_EDLLoan) = New List(Of x_EDLLoan)
            Dim Sample As x_EDLLoan = New x_EDLLoan
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim props As PropertyInfo() = Sample.GetType.GetProperties()
            Dim row As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                Sample = New x_EDLLoan
                For Each prop As PropertyInfo In props
                    ' Every public property needs a column of the same name in the table, or the
                    ' row indexer throws. A DBNull becomes Nothing on the property.
                    If row(prop.Name) Is DBNull.Value Then
                        prop.SetValue(Sample, Nothing, Nothing)
                    Else
                        ' The cell value is assigned without conversion, so the column's runtime
                        ' type must be assignable to the property type; a Nullable(Of Integer)
                        ' property accepts a boxed Integer.
                        prop.SetValue(Sample, row(prop.Name), Nothing)
                    End If
                Next
                SampleColl.Add(Sample)
            Next
            Sample = Nothing
            props = Nothing

            Return SampleColl

        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first element and one row
        ''' per list element. This is the reverse of ToListOfObjects.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_edlloanList As List(Of x_EDLLoan)) As DataTable

            ' An empty list returns Nothing rather than a table with no rows.
            If x_edlloanList.Count = 0 Then
                Return Nothing
            End If
            ' Columns come from the runtime type of the first element, so every element is
            ' expected to share that type.
            Dim Props As PropertyInfo() = x_edlloanList(0).GetType().GetProperties()
            Dim SampleTable As DataTable = New DataTable()
            Dim SampleRow As DataRow
            Dim index As Integer = 0
            While index < Props.Length
                Dim Prop As PropertyInfo = Props(index)
                ' DataColumn cannot take a Nullable(Of T) type, so a generic property type is
                ' unwrapped to its type argument.
                If Prop.PropertyType.IsGenericType Then
                    ' The type argument is taken from the text of the type name, e.g.
                    ' "System.Nullable`1[System.Int32]" becomes "System.Int32". Type.GetType is
                    ' then called with throwOnError False and ignoreCase True.
                    SampleTable.Columns.Add(New DataColumn(Prop.Name, Type.GetType(Prop.PropertyType.ToString().Substring(Prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    SampleTable.Columns.Add(New DataColumn(Prop.Name, Prop.PropertyType))
                End If
                index += 1
            End While

            index = 0
            While index < x_edlloanList.Count
                Dim x_edlloan As x_EDLLoan = x_edlloanList(index)
                SampleRow = SampleTable.NewRow()
                Dim ColIndex As Integer = 0
                While ColIndex < Props.Length
                    Dim Prop As PropertyInfo = Props(ColIndex)
                    ' A Nothing property value is stored as DBNull, because a DataRow cell does
                    ' not hold Nothing for these column types.
                    If Prop.GetValue(x_edlloan, Nothing) Is Nothing Then
                        SampleRow(Prop.Name) = DBNull.Value
                    Else
                        SampleRow(Prop.Name) = Prop.GetValue(x_edlloan, Nothing)
                    End If
                    ColIndex += 1
                End While
                ' The row is created by NewRow, so it already has this table's columns, and it is
                ' added only after every column has been filled.
                SampleTable.Rows.Add(SampleRow)
                index += 1
            End While
            SampleRow = Nothing
            Props = Nothing

            Return SampleTable

        End Function

#End Region

	End Class
End Namespace
