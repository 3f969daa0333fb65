#Region "Namespace"
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Shared-only data access for the x_LitigationHearing table. Each operation resolves a
	''' Database from a connection name, builds parameterized SQL text, and runs it either on its
	''' own connection or inside a caller's DbTransaction. Nearly every public overload only fills
	''' in defaults and forwards to one full overload per operation, so behavior changes belong in
	''' those full versions.
	''' </summary>
	Public Class x_LitigationHearingDalc 

#Region " Insert Methods "
        ''' <summary>
        ''' The Insert overloads down to the four-argument version only supply defaults. They pass
        ''' Nothing for the transaction and String.Empty for the connection name, which later
        ''' selects ConfigManager.ConnectionStringName. When the caller does not want the new key
        ''' back, they pass a throwaway local.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_litigationhearing As x_LitigationHearing)
            Dim LitigationHearingId As Integer = 0
            Insert(x_litigationhearing, Nothing, String.Empty, LitigationHearingId)
        End Sub
        Public Shared Sub Insert(ByVal x_litigationhearing As x_LitigationHearing, ByVal connectionStringName As String)
            Dim LitigationHearingId As Integer = 0
            Insert(x_litigationhearing, Nothing, connectionStringName, LitigationHearingId)
        End Sub
        ''' <summary>
        ''' The ByRef overloads hand the identity value generated by the insert back to the caller
        ''' through LitigationHearingId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_litigationhearing As x_LitigationHearing, ByRef LitigationHearingId As Integer)
            Insert(x_litigationhearing, Nothing, String.Empty, LitigationHearingId)
        End Sub
        Public Shared Sub Insert(ByVal x_litigationhearing As x_LitigationHearing, ByVal connectionStringName As String, ByRef LitigationHearingId As Integer)
            Insert(x_litigationhearing, Nothing, connectionStringName, LitigationHearingId)
        End Sub
        Public Shared Sub Insert(ByVal x_litigationhearing As x_LitigationHearing, ByVal transaction As DbTransaction, ByRef LitigationHearingId As Integer)
            Insert(x_litigationhearing, transaction, String.Empty, LitigationHearingId)
        End Sub
        Public Shared Sub Insert(ByVal x_litigationhearing As x_LitigationHearing, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim LitigationHearingId As Integer = 0
            Insert(x_litigationhearing, transaction, connectionStringName, LitigationHearingId)
        End Sub
        Public Shared Sub Insert(ByVal x_litigationhearing As x_LitigationHearing, ByVal transaction As DbTransaction)
            Dim LitigationHearingId As Integer = 0
            Insert(x_litigationhearing, transaction, String.Empty, LitigationHearingId)
        End Sub

		''' <summary>
		''' Does the real insert work: choose the database, build one SQL batch that inserts the row
		''' and selects the new identity, bind the eight column parameters, then execute. The
		''' database assigns LitigationHearingId, so any value already on the entity is ignored
		''' here.
		''' </summary>
		Public Shared Sub Insert(ByVal x_litigationhearing As x_LitigationHearing, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LitigationHearingId As Integer)
            Dim dbHelper As Database
            ' An empty or Nothing name falls back to the configured default, so passing
            ' String.Empty and passing Nothing behave the same.
            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

			Dim insertString As StringBuilder = New StringBuilder()
			insertString.Append("insert into x_LitigationHearing(")

			' The column order here must match the order of the placeholders appended below,
			' because the values list is positional.
			insertString.Append("[CaseSuitId], [HearingDate], [Remarks], [NextHearingDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			insertString.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix to each name. The same call
			' is used when the parameters are added later, so each placeholder and its parameter
			' get identical names.
			insertString.AppendFormat("{0}", dbHelper.BuildParameterName("CaseSuitId"))
			insertString.AppendFormat(",{0}", dbHelper.BuildParameterName("HearingDate"))
			insertString.AppendFormat(",{0}", dbHelper.BuildParameterName("Remarks"))
			insertString.AppendFormat(",{0}", dbHelper.BuildParameterName("NextHearingDate"))
			insertString.AppendFormat(",{0}", dbHelper.BuildParameterName("CreatedBy"))
			insertString.AppendFormat(",{0}", dbHelper.BuildParameterName("CreatedOn"))
			insertString.AppendFormat(",{0}", dbHelper.BuildParameterName("LastModifiedBy"))
			insertString.AppendFormat(",{0}", dbHelper.BuildParameterName("LastModifiedOn"))
			insertString.Append(")")
			' Placing scope_identity in the same batch returns the key created by this insert on
			' this connection. ExecuteScalar then reads that value from the first column of the
			' first row.
			insertString.Append(" select scope_identity()")

			dbCommand = dbHelper.GetSqlStringCommand(insertString.ToString())

			' A Nullable with no value cannot be sent as Nothing, so DBNull.Value is substituted
			' and the column is stored as NULL.
			Dim __CaseSuitId As Object
			If x_litigationhearing.CaseSuitId.HasValue Then
			   __CaseSuitId = x_litigationhearing.CaseSuitId
			Else
			   __CaseSuitId = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CaseSuitId"), DbType.Int32, __CaseSuitId)

			Dim __HearingDate As Object
			' Dates treat DateTime.MinValue the same as no value. For example, a HearingDate set
			' to DateTime.MinValue is written as NULL, not as that date.
			If x_litigationhearing.HearingDate.HasValue AndAlso x_litigationhearing.HearingDate.Value <> DateTime.MinValue Then
			   __HearingDate = x_litigationhearing.HearingDate
			Else
			   __HearingDate = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("HearingDate"), DbType.DateTime, __HearingDate)

			Dim __Remarks As Object
			' Only Nothing becomes NULL; an empty Remarks string is stored as an empty string.
			If x_litigationhearing.Remarks IsNot Nothing Then
			   __Remarks = x_litigationhearing.Remarks
			Else
			   __Remarks = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("Remarks"), DbType.String, __Remarks)

			Dim __NextHearingDate As Object
			If x_litigationhearing.NextHearingDate.HasValue AndAlso x_litigationhearing.NextHearingDate.Value <> DateTime.MinValue Then
			   __NextHearingDate = x_litigationhearing.NextHearingDate
			Else
			   __NextHearingDate = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("NextHearingDate"), DbType.DateTime, __NextHearingDate)

			Dim __CreatedBy As Object
			' Integer columns are tested only for HasValue, so any value that is present,
			' including Int32.MinValue, is written exactly as given.
			If x_litigationhearing.CreatedBy.HasValue Then
			   __CreatedBy = x_litigationhearing.CreatedBy
			Else
			   __CreatedBy = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, __CreatedBy)

			Dim __CreatedOn As Object
			If x_litigationhearing.CreatedOn.HasValue AndAlso x_litigationhearing.CreatedOn.Value <> DateTime.MinValue Then
			   __CreatedOn = x_litigationhearing.CreatedOn
			Else
			   __CreatedOn = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, __CreatedOn)

			Dim __LastModifiedBy As Object
			If x_litigationhearing.LastModifiedBy.HasValue Then
			   __LastModifiedBy = x_litigationhearing.LastModifiedBy
			Else
			   __LastModifiedBy = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, __LastModifiedBy)

			Dim __LastModifiedOn As Object
			If x_litigationhearing.LastModifiedOn.HasValue AndAlso x_litigationhearing.LastModifiedOn.Value <> DateTime.MinValue Then
			   __LastModifiedOn = x_litigationhearing.LastModifiedOn
			Else
			   __LastModifiedOn = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, __LastModifiedOn)


            Try

                If transaction Is Nothing Then
                    ' Without a transaction, the library runs the command on a connection it opens
                    ' itself. CInt converts the decimal that scope_identity returns into the
                    ' integer key.
                    LitigationHearingId = CInt(dbHelper.ExecuteScalar(dbCommand))
                Else
                    ' With a transaction, the command joins the caller's connection and
                    ' transaction, so the row exists only if the caller commits.
                    LitigationHearingId = CInt(dbHelper.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception

                Throw ex

            Finally

                ' The connection is closed only when this method owns it. A transaction's
                ' connection belongs to the caller and must stay open for the commit or rollback.
                If transaction Is Nothing Then
                    If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

		End Sub

#End Region

#Region "Update Methods"
        ''' <summary>
        ''' The Update overloads forward to the full version. A Nothing criteria means "update the
        ''' row whose LitigationHearingId matches the entity".
        ''' </summary>
        Public Shared Function Update(ByVal x_litigationhearing As x_LitigationHearing) As Integer
            Dim retValue As Integer = Update(x_litigationhearing, Nothing, Nothing, String.Empty)
            Return retValue
        End Function

        Public Shared Function Update(ByVal x_litigationhearing As x_LitigationHearing, ByVal transaction As DbTransaction) As Integer
            Dim retValue As Integer = Update(x_litigationhearing, Nothing, transaction, String.Empty)
            Return retValue
        End Function

        Public Shared Function Update(ByVal x_litigationhearing As x_LitigationHearing, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim retValue As Integer = Update(x_litigationhearing, Nothing, transaction, connectionStringName)
            Return retValue
        End Function

        ''' <summary>
        ''' In these overloads, criteria is raw SQL placed after WHERE in place of the key match. It
        ''' can affect any number of rows.
        ''' </summary>
        Public Shared Function Update(ByVal x_litigationhearing As x_LitigationHearing, ByVal criteria As String) As Integer
            Dim retValue As Integer = Update(x_litigationhearing, criteria, Nothing, String.Empty)
            Return retValue
        End Function

        Public Shared Function Update(ByVal x_litigationhearing As x_LitigationHearing, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim retValue As Integer = Update(x_litigationhearing, criteria, Nothing, connectionStringName)
            Return retValue
        End Function

        Public Shared Function Update(ByVal x_litigationhearing As x_LitigationHearing, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim retValue As Integer = Update(x_litigationhearing, criteria, transaction, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Builds an UPDATE that sets only the properties that carry a value, then runs it and
        ''' returns the number of rows affected. A property left as Nothing means "leave this column
        ''' unchanged", not "set it to NULL".
        ''' </summary>
        Public Shared Function Update(ByVal x_litigationhearing As x_LitigationHearing, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim dbHelper As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The SET list is built first, without the "update ... set" prefix, so an empty
            ' builder can signal that nothing was requested.
            Dim fieldsUpdate As System.Text.StringBuilder = New System.Text.StringBuilder()
            If x_litigationhearing.CaseSuitId.HasValue Then
                ' A separator is added only when something is already in the list. For example, if
                ' only CaseSuitId and Remarks are set, this yields "CaseSuitId = @CaseSuitId,
                ' Remarks = @Remarks", using the provider's prefix.
                If Not String.IsNullOrEmpty(fieldsUpdate.ToString()) Then
                    fieldsUpdate.Append(", ")
                End If
                fieldsUpdate.AppendFormat("CaseSuitId = {0}", dbHelper.BuildParameterName("CaseSuitId"))
            End If
            If x_litigationhearing.HearingDate.HasValue Then
                If Not String.IsNullOrEmpty(fieldsUpdate.ToString()) Then
                    fieldsUpdate.Append(", ")
                End If
                fieldsUpdate.AppendFormat("HearingDate = {0}", dbHelper.BuildParameterName("HearingDate"))
            End If
            If x_litigationhearing.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(fieldsUpdate.ToString()) Then
                    fieldsUpdate.Append(", ")
                End If
                fieldsUpdate.AppendFormat("Remarks = {0}", dbHelper.BuildParameterName("Remarks"))
            End If
            If x_litigationhearing.NextHearingDate.HasValue Then
                If Not String.IsNullOrEmpty(fieldsUpdate.ToString()) Then
                    fieldsUpdate.Append(", ")
                End If
                fieldsUpdate.AppendFormat("NextHearingDate = {0}", dbHelper.BuildParameterName("NextHearingDate"))
            End If
            If x_litigationhearing.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(fieldsUpdate.ToString()) Then
                    fieldsUpdate.Append(", ")
                End If
                fieldsUpdate.AppendFormat("CreatedBy = {0}", dbHelper.BuildParameterName("CreatedBy"))
            End If
            If x_litigationhearing.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(fieldsUpdate.ToString()) Then
                    fieldsUpdate.Append(", ")
                End If
                fieldsUpdate.AppendFormat("CreatedOn = {0}", dbHelper.BuildParameterName("CreatedOn"))
            End If
            If x_litigationhearing.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(fieldsUpdate.ToString()) Then
                    fieldsUpdate.Append(", ")
                End If
                fieldsUpdate.AppendFormat("LastModifiedBy = {0}", dbHelper.BuildParameterName("LastModifiedBy"))
            End If
            If x_litigationhearing.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(fieldsUpdate.ToString()) Then
                    fieldsUpdate.Append(", ")
                End If
                fieldsUpdate.AppendFormat("LastModifiedOn = {0}", dbHelper.BuildParameterName("LastModifiedOn"))
            End If

            ' With no settable property, the method returns 0 before any command is created or any
            ' connection is opened.
            If fieldsUpdate.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' With no criteria, the entity's own key identifies the single target row. The
                ' matching parameter is added at the end of the method.
                fieldsUpdate.AppendFormat("  where  LitigationHearingId = {0}", dbHelper.BuildParameterName("LitigationHearingId"))
            Else
                ' When criteria is given, the key is neither used in the SQL nor bound, so every
                ' row that matches receives the same SET values.
                fieldsUpdate.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted at position 0 only after the early return above, giving
            ' "update x_LitigationHearing set <list> where ...".
            fieldsUpdate.Insert(0, "update x_LitigationHearing set ")

            Dim dbCommand As DbCommand = dbHelper.GetSqlStringCommand(fieldsUpdate.ToString())

            ' Parameters are added under exactly the same HasValue tests as the SET list, so every
            ' placeholder has one parameter. Int32.MinValue works as a "clear" marker: CaseSuitId
            ' = Int32.MinValue writes NULL, while Nothing leaves the column untouched.
            If x_litigationhearing.CaseSuitId.HasValue Then
                If x_litigationhearing.CaseSuitId.Value = Int32.MinValue Then
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CaseSuitId"), DbType.Int32, DBNull.Value)
                Else
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CaseSuitId"), DbType.Int32, x_litigationhearing.CaseSuitId)
                End If
            End If
            If x_litigationhearing.HearingDate.HasValue Then
                ' DateTime.MinValue is the marker for clearing a date column. The SET entry is
                ' still present, but it is bound to DBNull.
                If x_litigationhearing.HearingDate.Value = DateTime.MinValue Then
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("HearingDate"), DbType.DateTime, DBNull.Value)
                Else
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("HearingDate"), DbType.DateTime, x_litigationhearing.HearingDate)
                End If
            End If
            ' Remarks has no marker value. Here it can be replaced, including with an empty
            ' string, but it cannot be set to NULL.
            If x_litigationhearing.Remarks IsNot Nothing Then
				dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("Remarks"), DbType.String, x_litigationhearing.Remarks)
			End If
            If x_litigationhearing.NextHearingDate.HasValue Then
                If x_litigationhearing.NextHearingDate.Value = DateTime.MinValue Then
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("NextHearingDate"), DbType.DateTime, DBNull.Value)
                Else
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("NextHearingDate"), DbType.DateTime, x_litigationhearing.NextHearingDate)
                End If
            End If
            If x_litigationhearing.CreatedBy.HasValue Then
                If x_litigationhearing.CreatedBy.Value = Int32.MinValue Then
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, x_litigationhearing.CreatedBy)
                End If
            End If
            If x_litigationhearing.CreatedOn.HasValue Then
                If x_litigationhearing.CreatedOn.Value = DateTime.MinValue Then
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, x_litigationhearing.CreatedOn)
                End If
            End If
            If x_litigationhearing.LastModifiedBy.HasValue Then
                If x_litigationhearing.LastModifiedBy.Value = Int32.MinValue Then
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, x_litigationhearing.LastModifiedBy)
                End If
            End If
            If x_litigationhearing.LastModifiedOn.HasValue Then
                If x_litigationhearing.LastModifiedOn.Value = DateTime.MinValue Then
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_litigationhearing.LastModifiedOn)
                End If
            End If
            ' The key parameter is bound only in the no-criteria case, matching the WHERE text
            ' chosen above.
            If String.IsNullOrEmpty(criteria) Then
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LitigationHearingId"), DbType.Int32, x_litigationhearing.LitigationHearingId)
            End If

            Try
                Dim rowsAffected As Integer = 0
                If (transaction Is Nothing) Then
                    rowsAffected = dbHelper.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = dbHelper.ExecuteNonQuery(dbCommand, transaction)
                End If
                ' A result of 0 means no row matched the key or the criteria. The caller receives
                ' this count instead of an exception.
                Return rowsAffected
            Catch ex As Exception
                Throw ex
            Finally
                ' The caller's transaction connection stays open, as in Insert; only a connection
                ' this method owns is closed.
                If (transaction Is Nothing) Then
                    If ((Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Delete Methods"
        ''' <summary>
        ''' Deleting by entity uses only its LitigationHearingId; the other properties are ignored.
        ''' </summary>
        Public Shared Function Delete(ByVal x_litigationhearing As x_LitigationHearing) As Integer
            Dim retValue As Integer = Delete(x_litigationhearing, String.Empty, Nothing, String.Empty)
            Return retValue
        End Function

        Public Shared Function Delete(ByVal x_litigationhearing As x_LitigationHearing, ByVal transaction As DbTransaction) As Integer
            Dim retValue As Integer = Delete(x_litigationhearing, String.Empty, transaction, String.Empty)
            Return retValue
        End Function
		
        Public Shared Function Delete(ByVal x_litigationhearing As x_LitigationHearing, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim retValue As Integer = Delete(x_litigationhearing, String.Empty, transaction, connectionStringName)
            Return retValue
        End Function

        ''' <summary>
        ''' The criteria overloads pass Nothing for the entity, because the key is never read when
        ''' criteria is non-empty.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim retValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return retValue
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim retValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return retValue
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim retValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Deletes either the single row matching the entity's key or every row matching the raw
        ''' criteria, and returns the count removed. When criteria is empty, x_litigationhearing
        ''' must not be Nothing, because its key is read to bind the parameter.
        ''' </summary>
        Public Shared Function Delete(ByVal x_litigationhearing As x_LitigationHearing, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim dbHelper As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim deleteString As StringBuilder = New StringBuilder()

            deleteString.AppendFormat("delete from x_LitigationHearing")
            If String.IsNullOrEmpty(criteria) Then
                ' Both the WHERE text and the parameter depend on the same IsNullOrEmpty test, so
                ' the placeholder and its binding always appear together.
                deleteString.AppendFormat(" where LitigationHearingId =  {0}", dbHelper.BuildParameterName("LitigationHearingId"))
            Else
                ' The criteria text is inserted verbatim after WHERE, so it must be a valid SQL
                ' condition for this table.
                deleteString.AppendFormat(" where {0}", criteria)
            End If

            Dim dbCommand As DbCommand = dbHelper.GetSqlStringCommand(deleteString.ToString())
            If String.IsNullOrEmpty(criteria) Then
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LitigationHearingId"), DbType.Int32, x_litigationhearing.LitigationHearingId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery's count is returned directly from inside the Try; the
                    ' Finally block still runs before control leaves the method.
                    Return dbHelper.ExecuteNonQuery(dbCommand)
                Else
                    Return dbHelper.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception

                Throw ex

            Finally

                ' As in Update, the connection is closed only when no caller transaction owns it.
                If transaction Is Nothing Then
                    If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Select Methods"
        
	    ''' <summary>
	    ''' Returns every row when criteria is empty; otherwise criteria is appended verbatim as the
	    ''' WHERE clause. This read has no transaction parameter, so it always runs on its own
	    ''' connection.
	    ''' </summary>
	    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_LitigationHearing)
			Dim list As List(Of x_LitigationHearing)
			Dim selectString As String = "select * from x_LitigationHearing"
			If Not String.IsNullOrEmpty(criteria) Then
                selectString &= " where " & criteria
            End If

            Dim dbHelper As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

			' The reader starts as Nothing so the Finally block can tell whether ExecuteReader
			' failed before creating it.
			Dim dataReader As IDataReader = Nothing

			Try
                dataReader = dbHelper.ExecuteReader(CommandType.Text, selectString)
				' The reader is fully consumed into a list before the method returns, so callers
				' never hold an open reader.
				list = BuildList(dataReader)
				Return list
			Catch ex As Exception
				Throw ex
			Finally

                ' Closing the reader in Finally releases it whether BuildList succeeds or throws.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try

		End Function
	
		''' <summary>
		''' Passes empty values for both arguments: no WHERE clause and the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(Of x_LitigationHearing)
			Dim list As List(Of x_LitigationHearing) = Retrieve(String.Empty, String.Empty)
			Return list
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_LitigationHearing)
			Dim list As List(Of x_LitigationHearing) = Retrieve(criteria, String.Empty)
			Return list
		End Function

		''' <summary>
		''' Formats the integer key into a criteria string. For example, 42 yields "select * from
		''' x_LitigationHearing where LitigationHearingId = 42". The first row is returned, or
		''' Nothing when no row matches.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal litigationhearingid As Integer, ByVal connectionStringName As String) As x_LitigationHearing
			Dim list As List(Of x_LitigationHearing) = Retrieve(String.Format("LitigationHearingId = {0}", litigationhearingid), connectionStringName)

			If list.Count = 0 Then
                Return Nothing
            Else
                Return list(0)
            End If

		End Function

		Public Shared Function RetrieveByKey(ByVal litigationhearingid As Integer) As x_LitigationHearing
			Dim x_litigationhearing As x_LitigationHearing = RetrieveByKey(litigationhearingid, String.Empty)
			Return x_litigationhearing
		End Function

        ''' <summary>
        ''' Maps each reader row to a new entity by column name, so the result set must include all
        ''' nine named columns. A DBNull column leaves its property at the default value of a fresh
        ''' instance instead of assigning anything.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_LitigationHearing)

			Dim list As List(Of x_LitigationHearing) = New List(Of x_LitigationHearing)()
			While dataReader.Read()
				Dim x_litigationhearing As x_LitigationHearing = New x_LitigationHearing()
				
		        ' IsDBNull is checked before each conversion because CInt, CDate and CStr cannot
		        ' convert DBNull and would throw.
		        If Not IsDBNull(dataReader("LitigationHearingId")) Then
		           x_litigationhearing.LitigationHearingId = CInt(dataReader("LitigationHearingId"))
		        End If
		        If Not IsDBNull(dataReader("CaseSuitId")) Then
		           x_litigationhearing.CaseSuitId = CInt(dataReader("CaseSuitId"))
		        End If
		        If Not IsDBNull(dataReader("HearingDate")) Then
		           x_litigationhearing.HearingDate = CDate(dataReader("HearingDate"))
		        End If
		        If Not IsDBNull(dataReader("Remarks")) Then
		           x_litigationhearing.Remarks = CStr(dataReader("Remarks"))
		        End If
		        If Not IsDBNull(dataReader("NextHearingDate")) Then
		           x_litigationhearing.NextHearingDate = CDate(dataReader("NextHearingDate"))
		        End If
		        If Not IsDBNull(dataReader("CreatedBy")) Then
		           x_litigationhearing.CreatedBy = CInt(dataReader("CreatedBy"))
		        End If
		        If Not IsDBNull(dataReader("CreatedOn")) Then
		           x_litigationhearing.CreatedOn = CDate(dataReader("CreatedOn"))
		        End If
		        If Not IsDBNull(dataReader("LastModifiedBy")) Then
		           x_litigationhearing.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
		        End If
		        If Not IsDBNull(dataReader("LastModifiedOn")) Then
		           x_litigationhearing.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
		        End If
		
				' Entities are appended in the order the reader returns them. The query sets no
				' ORDER BY, so that order is whatever the database produces.
				list.Add(x_litigationhearing)
			End While

			Return list
		End Function
#End Region

#Region "Paged List Method"

        ''' <summary>
        ''' Copies a DataTable into entities through reflection. Every public property of
        ''' x_LitigationHearing needs a column with the same name, and each value must be assignable
        ''' to its property's type. An empty table returns Nothing rather than an empty list, so
        ''' callers must check for Nothing.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_LitigationHearing)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim list As List(Of x_LitigationHearing) = New List(Of x_LitigationHearing)
            Dim baseClass As x_LitigationHearing = New x_LitigationHearing
            Dim dr As DataRow
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim arInfo() As PropertyInfo = baseClass.GetType.GetProperties
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                ' A new instance is created for each row so the list entries never share state.
                baseClass = New x_LitigationHearing
                Dim p As PropertyInfo
                For Each p In arInfo
                    ' A DBNull cell is turned into Nothing, because DBNull cannot be assigned to
                    ' the model's properties.
                    If dr(p.Name) Is DBNull.Value Then
                        p.SetValue(baseClass, Nothing, Nothing)
                    Else
                        p.SetValue(baseClass, dr(p.Name), Nothing)
                    End If
                Next

                list.Add(baseClass)
            Next

            baseClass = Nothing
            arInfo = Nothing
            Return list

        End Function

        ''' <summary>
        ''' Builds a DataTable whose columns are the public properties of the first list item, then
        ''' adds one row per item. An empty list returns Nothing instead of a table with no rows.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_litigationhearingList As List(Of x_LitigationHearing)) As DataTable
            If x_litigationhearingList.Count = 0 Then Return Nothing
            Dim p() As PropertyInfo = x_litigationhearingList(0).GetType.GetProperties
            Dim dt As DataTable = New DataTable
            Dim i As Integer = 0
            While i < p.Length
                Dim pi As PropertyInfo = p(i)
                ' DataColumn does not accept Nullable types, so the inner type is taken from the
                ' type's name. For example, "System.Nullable`1[System.Int32]" becomes
                ' "[System.Int32]" after the substring and "System.Int32" after the brackets are
                ' removed. It is then resolved with Type.GetType without throwing and ignoring
                ' case.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                i += 1
            End While

            i = 0
            Dim dr As DataRow
            For Each x_litigationhearing As x_LitigationHearing In x_litigationhearingList
                ' Each row is created from the table's schema, so it has one cell per property
                ' column.
                dr = dt.NewRow
                For Each pi As PropertyInfo In p
                    ' Reading a Nullable with no value through reflection returns Nothing, so
                    ' empty properties are stored as DBNull, the form DataTable uses for a missing
                    ' value.
                    If pi.GetValue(x_litigationhearing, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(x_litigationhearing, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i += 1
            Next
            dr = Nothing
            p = Nothing
            Return dt
        End Function

#End Region


	End Class
End Namespace
