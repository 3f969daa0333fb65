#Region "Using directives"
Imports System.Data.Common
Imports System.Text

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
#End Region


Namespace DataAccessLayer
	''' <summary>
	''' Static data access for the t_Consultant table. It offers insert, update, delete and retrieve
	''' operations plus reflection-based conversion to and from DataTable. Every public overload
	''' fills in defaults and forwards to one full worker method per operation. An empty connection
	''' string name means the database named by ConfigManager.ConnectionStringName. A Nothing
	''' transaction means the worker opens and closes its own connection.
	''' </summary>
	Public Class t_ConsultantDalc
		#Region "Insert Methods"
			''' <summary>
			''' Used when neither the new key nor a transaction is needed; the identity value
			''' produced by the worker is written into a local and discarded.
			''' </summary>
			Public Shared Sub Insert ( t_consultant As  Pelravia.Bank.Model.t_Consultant )
				Dim ConsultantId As Int32 = 0
				Insert( t_consultant, Nothing, string.Empty, ConsultantId)
			End Sub
			''' <summary>
			''' Same as the previous overload but against a named connection string; the generated
			''' ConsultantId is still dropped.
			''' </summary>
			Public Shared Sub Insert ( t_consultant As  Pelravia.Bank.Model.t_Consultant, connectionStringName As String )
				Dim ConsultantId As Int32 = 0
				Insert( t_consultant, Nothing, connectionStringName, ConsultantId)
			End Sub


			''' <summary>
			''' Returns the identity of the inserted row through the ByRef ConsultantId, using the
			''' default connection and no transaction.
			''' </summary>
			Public Shared Sub Insert ( t_consultant As  Pelravia.Bank.Model.t_Consultant, ByRef ConsultantId As Int32 )
				Insert( t_consultant, Nothing, string.Empty, ConsultantId)
			End Sub

			Public Shared Sub Insert ( t_consultant As  Pelravia.Bank.Model.t_Consultant, connectionStringName As String, ByRef ConsultantId As Int32 )
				Insert( t_consultant, Nothing, connectionStringName, ConsultantId)
			End Sub

			''' <summary>
			''' Runs inside the caller's transaction; the database object is still built from the
			''' default connection string name, but execution uses the transaction's connection.
			''' </summary>
			Public Shared Sub Insert ( t_consultant As  Pelravia.Bank.Model.t_Consultant, transaction As System.Data.Common.DbTransaction, ByRef ConsultantId As Int32 )
				Insert( t_consultant, transaction, string.Empty, ConsultantId)
			End Sub

			''' <summary>
			''' Combines a caller transaction with an explicit connection string name; the new key
			''' is not returned to the caller.
			''' </summary>
			Public Shared Sub Insert ( t_consultant As  Pelravia.Bank.Model.t_Consultant, transaction As System.Data.Common.DbTransaction, connectionStringName As String )
				Dim ConsultantId As Int32 = 0
				Insert( t_consultant, transaction, connectionStringName, ConsultantId)
			End Sub

			Public Shared Sub Insert ( t_consultant As  Pelravia.Bank.Model.t_Consultant, transaction As System.Data.Common.DbTransaction )
				Dim ConsultantId As Int32 = 0
				Insert( t_consultant, transaction, string.Empty, ConsultantId)
			End Sub


            ''' <summary>
            ''' Worker for all Insert overloads. It builds a parameterised INSERT of every non-key
            ''' column, followed by a query for the new identity. Null fields become DBNull, and the
            ''' identity is written into ConsultantId. Any value already in ConsultantId is ignored
            ''' and overwritten.
            ''' </summary>
            Public Shared Sub Insert(ByVal t_consultant As Pelravia.Bank.Model.t_Consultant, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef ConsultantId As Int32)

                Dim db As Database
                ' A Nothing or empty name both fall back to the configured default, so callers may
                ' pass String.Empty to mean "default".
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If
                Dim cmd As DbCommand
                Dim cmdText As New StringBuilder

                ' The column list and the parameter list below must stay in the same order; adding
                ' a column means adding it in both places and adding a matching AddInParameter
                ' call.
                cmdText.Append("insert into t_Consultant(")
                cmdText.Append("[Name], [PromotorName], [TitleOfProposal], [Experience], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
                cmdText.Append(") values( ")

                ' BuildParameterName applies the provider's parameter prefix, so the same name
                ' string must be used when the parameter value is added later.
                cmdText.AppendFormat("{0}", db.BuildParameterName("Name"))
                cmdText.AppendFormat(", {0}", db.BuildParameterName("PromotorName"))
                cmdText.AppendFormat(", {0}", db.BuildParameterName("TitleOfProposal"))
                cmdText.AppendFormat(", {0}", db.BuildParameterName("Experience"))
                cmdText.AppendFormat(", {0}", db.BuildParameterName("Status"))
                cmdText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
                cmdText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
                cmdText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
                cmdText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
                cmdText.Append(")")

                ' SQL Server's scope_identity() returns the identity generated by this insert in
                ' the current scope, so triggers inserting into other tables do not affect the
                ' value read back.
                cmdText.Append(" select scope_identity()")

                ' The text is a plain SQL batch, not a stored procedure; with a provider that
                ' prefixes parameters with '@' it reads like "insert into t_Consultant([Name],
                ' ...) values( @Name, ...) select scope_identity()".
                cmd = db.GetSqlStringCommand(cmdText.ToString())

                ' Reference-type strings map Nothing to DBNull so the column is stored as NULL; an
                ' empty string is kept as an empty string, not NULL.
                Dim _Name_ As Object = If(Not (t_consultant.Name) Is Nothing, CType(t_consultant.Name, Object), DBNull.Value)
                db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.[String], _Name_)
                Dim _PromotorName_ As Object = If(Not (t_consultant.PromotorName) Is Nothing, CType(t_consultant.PromotorName, Object), DBNull.Value)
                db.AddInParameter(cmd, db.BuildParameterName("PromotorName"), DbType.[String], _PromotorName_)
                Dim _TitleOfProposal_ As Object = If(Not (t_consultant.TitleOfProposal) Is Nothing, CType(t_consultant.TitleOfProposal, Object), DBNull.Value)
                db.AddInParameter(cmd, db.BuildParameterName("TitleOfProposal"), DbType.[String], _TitleOfProposal_)
                Dim _Experience_ As Object = If(Not (t_consultant.Experience) Is Nothing, CType(t_consultant.Experience, Object), DBNull.Value)
                db.AddInParameter(cmd, db.BuildParameterName("Experience"), DbType.[String], _Experience_)
                ' Nullable integers without a value become NULL; unlike Update, Int32.MinValue
                ' gets no special handling here and is inserted as that number.
                Dim _Status_ As Object = If(t_consultant.Status.HasValue, CType(t_consultant.Status, Object), DBNull.Value)
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, _Status_)
                Dim _CreatedBy_ As Object = If(t_consultant.CreatedBy.HasValue, CType(t_consultant.CreatedBy, Object), DBNull.Value)
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, _CreatedBy_)
                ' A CreatedOn equal to DateTime.MinValue is treated like no value and stored as
                ' NULL, so an uninitialised date never reaches the database.
                Dim _CreatedOn_ As Object = If(t_consultant.CreatedOn.HasValue AndAlso t_consultant.CreatedOn.Value <> DateTime.MinValue, CType(t_consultant.CreatedOn, Object), DBNull.Value)
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, _CreatedOn_)
                Dim _LastModifiedBy_ As Object = If(t_consultant.LastModifiedBy.HasValue, CType(t_consultant.LastModifiedBy, Object), DBNull.Value)
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, _LastModifiedBy_)
                Dim _LastModifiedOn_ As Object = If(t_consultant.LastModifiedOn.HasValue AndAlso t_consultant.LastModifiedOn.Value <> DateTime.MinValue, CType(t_consultant.LastModifiedOn, Object), DBNull.Value)
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, _LastModifiedOn_)

                Try
                    ' ExecuteScalar returns the scope_identity() value; CInt converts it to Int32,
                    ' so an identity above Int32.MaxValue would raise an overflow exception here.
                    If transaction Is Nothing Then
                        ConsultantId = CInt(db.ExecuteScalar(cmd))
                    Else
                        ConsultantId = CInt(db.ExecuteScalar(cmd, transaction))
                    End If

                Catch e As Exception
                    'some error occured. Bubble it to caller and encapsulate Exception object
                    Throw e
                Finally
                    'Close connection. 
                    If transaction Is Nothing Then
                        ' Only a connection opened by this method is closed; when a transaction is
                        ' supplied, its connection belongs to the caller and must stay open for
                        ' later commands and the commit.
                        If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                            cmd.Connection.Close()
                        End If
                    End If
                End Try

            End Sub

		#End Region

		#Region "Update Methods"
			''' <summary>
			''' Passes Nothing as criteria, so the worker matches the row by
			''' t_consultant.ConsultantId.
			''' </summary>
			Public Shared Function Update ( t_consultant As Pelravia.Bank.Model.t_Consultant ) As Int32
				Update = Update(t_consultant, Nothing, Nothing, String.Empty)
			End Function

			Public Shared Function Update ( t_consultant As Pelravia.Bank.Model.t_Consultant, transaction As System.Data.Common.DbTransaction ) As Int32
				Update = Update(t_consultant, Nothing, transaction, String.Empty)
			End Function

			Public Shared Function Update ( t_consultant As Pelravia.Bank.Model.t_Consultant, transaction As System.Data.Common.DbTransaction, connectionStringName As String ) As Int32
				Update = Update(t_consultant, Nothing, transaction, connectionStringName)
			End Function


			''' <summary>
			''' With criteria, the supplied SQL condition replaces the key match, so one call can
			''' set the same values on many rows.
			''' </summary>
			Public Shared Function Update ( t_consultant As Pelravia.Bank.Model.t_Consultant, criteria As String  ) As Int32
				Update = Update(t_consultant, criteria, Nothing, String.Empty)
			End Function

			Public Shared Function Update ( t_consultant As Pelravia.Bank.Model.t_Consultant, criteria As String, connectionStringName As String  ) As Int32
				Update = Update(t_consultant, criteria, Nothing, connectionStringName)
			End Function


			Public Shared Function Update ( t_consultant As Pelravia.Bank.Model.t_Consultant, criteria As String, transaction As System.Data.Common.DbTransaction  ) As Int32
				Update = Update(t_consultant, criteria, transaction, String.Empty)
			End Function

			''' <summary>
			''' Worker for all Update overloads. It returns the number of affected rows, or 0
			''' without touching the database when the entity has no assigned fields. Only fields
			''' that are not Nothing (strings) or that HasValue (nullables) appear in the SET
			''' clause. A field left unset therefore keeps its stored value rather than being
			''' cleared.
			''' </summary>
			Public Shared Function Update ( t_consultant As Pelravia.Bank.Model.t_Consultant, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String  ) As Int32
				Dim db As Database
			 If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If
				Dim cmd As DbCommand
				Dim cmdText As New StringBuilder

				' Each block appends a comma only when text already exists. For example, with only
				' Name and Status set, the result is "Name = @Name, Status = @Status".
				If Not(t_consultant.Name Is Nothing) Then
					If Not String.IsNullOrEmpty(cmdText.ToString()) Then
						cmdText.Append(", ")
					End If
					cmdText.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
				End If

				If Not(t_consultant.PromotorName Is Nothing) Then
					If Not String.IsNullOrEmpty(cmdText.ToString()) Then
						cmdText.Append(", ")
					End If
					cmdText.AppendFormat("PromotorName = {0}", db.BuildParameterName("PromotorName"))
				End If

				If Not(t_consultant.TitleOfProposal Is Nothing) Then
					If Not String.IsNullOrEmpty(cmdText.ToString()) Then
						cmdText.Append(", ")
					End If
					cmdText.AppendFormat("TitleOfProposal = {0}", db.BuildParameterName("TitleOfProposal"))
				End If

				If Not(t_consultant.Experience Is Nothing) Then
					If Not String.IsNullOrEmpty(cmdText.ToString()) Then
						cmdText.Append(", ")
					End If
					cmdText.AppendFormat("Experience = {0}", db.BuildParameterName("Experience"))
				End If

				If t_consultant.Status.HasValue Then
					If Not String.IsNullOrEmpty(cmdText.ToString()) Then
						cmdText.Append(", ")
					End If
					cmdText.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
				End If

				If t_consultant.CreatedBy.HasValue Then
					If Not String.IsNullOrEmpty(cmdText.ToString()) Then
						cmdText.Append(", ")
					End If
					cmdText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
				End If

				' Any CreatedOn with a value is included here; a DateTime.MinValue value is still
				' listed and is turned into NULL when the parameter is added below.
				If t_consultant.CreatedOn.HasValue Then
					If Not String.IsNullOrEmpty(cmdText.ToString()) Then
						cmdText.Append(", ")
					End If
					cmdText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
				End If

				If t_consultant.LastModifiedBy.HasValue Then
					If Not String.IsNullOrEmpty(cmdText.ToString()) Then
						cmdText.Append(", ")
					End If
					cmdText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
				End If

				If t_consultant.LastModifiedOn.HasValue Then
					If Not String.IsNullOrEmpty(cmdText.ToString()) Then
						cmdText.Append(", ")
					End If
					cmdText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
				End If

				' Nothing to set means no statement at all; the 0 result matches "no rows
				' affected".
				If String.IsNullOrEmpty(cmdText.ToString()) Then
					Return 0
				End If

				' Without criteria, the key parameter is referenced here and added at the end;
				' with criteria, the raw condition is appended and no key parameter is created.
				If String.IsNullOrEmpty(criteria) Then
				cmdText.AppendFormat("  where  ConsultantId = {0}", db.BuildParameterName("ConsultantId"))
					Else
						cmdText.AppendFormat(" where {0}", criteria)
				End If

				' The prefix is inserted last because the SET list had to be empty-checked on its
				' own first; the full text becomes "update t_Consultant set <assignments> where
				' <condition>".
				cmdText.Insert(0, "update t_Consultant set ")

				cmd = db.GetSqlStringCommand(cmdText.ToString())

				' Parameters are added under exactly the same conditions as the SET clause entries
				' above, so every placeholder in the text has a matching parameter and none is
				' extra.
				If Not(t_consultant.Name Is Nothing) Then 
					db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.[String], t_consultant.Name)
				End If 
				If Not(t_consultant.PromotorName Is Nothing) Then 
					db.AddInParameter(cmd, db.BuildParameterName("PromotorName"), DbType.[String], t_consultant.PromotorName)
				End If 
				If Not(t_consultant.TitleOfProposal Is Nothing) Then 
					db.AddInParameter(cmd, db.BuildParameterName("TitleOfProposal"), DbType.[String], t_consultant.TitleOfProposal)
				End If 
				If Not(t_consultant.Experience Is Nothing) Then 
					db.AddInParameter(cmd, db.BuildParameterName("Experience"), DbType.[String], t_consultant.Experience)
				End If 
				If t_consultant.Status.HasValue Then 
					' Int32.MinValue acts as an explicit "set to NULL" marker. A Status of
					' Int32.MinValue clears the column, while Nothing leaves it untouched.
					If t_consultant.Status = Int32.MinValue Then 
						db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
					Else 
						db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, t_consultant.Status)
					End If 
				End If
				If t_consultant.CreatedBy.HasValue Then 
					If t_consultant.CreatedBy = Int32.MinValue Then 
						db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
					Else 
						db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, t_consultant.CreatedBy)
					End If 
				End If
				If t_consultant.CreatedOn.HasValue Then 
					' DateTime.MinValue is the NULL marker for dates, mirroring Int32.MinValue for
					' integers.
					If t_consultant.CreatedOn = DateTime.MinValue Then 
						db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
					Else 
						db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_consultant.CreatedOn)
					End If 
				End If
				If t_consultant.LastModifiedBy.HasValue Then 
					If t_consultant.LastModifiedBy = Int32.MinValue Then 
						db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
					Else 
						db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_consultant.LastModifiedBy)
					End If 
				End If
				If t_consultant.LastModifiedOn.HasValue Then 
					If t_consultant.LastModifiedOn = DateTime.MinValue Then 
						db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
					Else 
						db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_consultant.LastModifiedOn)
					End If 
				End If
				' Precondition: when criteria is empty, t_consultant.ConsultantId must identify
				' the target row, since it is the only condition in the WHERE clause.
				If String.IsNullOrEmpty(criteria) Then
					db.AddInParameter(cmd, db.BuildParameterName("ConsultantId"), DbType.Int32, t_consultant.ConsultantId)
				End If

				Try
					' ExecuteNonQuery returns the affected row count, which becomes the function's
					' result; with a key match, that is 0 or 1.
					If transaction Is Nothing Then
						Return db.ExecuteNonQuery(cmd)
					Else
						Return db.ExecuteNonQuery(cmd, transaction)
					End If
				Catch e As Exception
					'some error occured. Bubble it to caller and encapsulate Exception object
					Throw e
				Finally
					 'Close connection. 
					 If transaction Is Nothing Then
					 ' As in Insert, the connection is closed only when this call owns it, that
					 ' is, when no transaction was passed.
					 If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
							cmd.Connection.Close()
						End If
				 End If
				End Try
			End Function
		#End Region

		#Region "Delete Methods"
			''' <summary>
			''' Deletes the single row whose key equals t_consultant.ConsultantId, on the default
			''' connection and without a transaction.
			''' </summary>
			Public Shared Function Delete ( t_consultant As Pelravia.Bank.Model.t_Consultant ) As Int32
				Delete = Delete(t_consultant, Nothing, Nothing, String.Empty)
			End Function

			Public Shared Function Delete ( t_consultant As Pelravia.Bank.Model.t_Consultant, transaction As System.Data.Common.DbTransaction ) As Int32
				Delete = Delete(t_consultant, Nothing, transaction, String.Empty)
			End Function

			Public Shared Function Delete ( t_consultant As Pelravia.Bank.Model.t_Consultant, transaction As System.Data.Common.DbTransaction, connectionStringName As String ) As Int32
				Delete = Delete(t_consultant, Nothing, transaction, connectionStringName)
			End Function
			''' <summary>
			''' Deletes every row matching the raw SQL condition; because the entity passed on is
			''' Nothing, criteria must be non-empty or the worker will dereference Nothing when
			''' reading ConsultantId.
			''' </summary>
			Public Shared Function Delete ( criteria As String ) As Int32
				Delete = Delete(Nothing, criteria, Nothing, String.Empty)
			End Function

			Public Shared Function Delete ( criteria As String, connectionStringName As String ) As Int32
				Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
			End Function
			Public Shared Function Delete ( criteria As String, transaction As System.Data.Common.DbTransaction ) As Int32
				Delete = Delete(Nothing, criteria, transaction , String.Empty)
			End Function
		#End Region

		#Region "Delete Methods"
			''' <summary>
			''' Worker for all Delete overloads. It builds "delete from t_Consultant where ..." from
			''' either the raw criteria or the entity's key, and returns the number of rows removed.
			''' When criteria is given, t_consultant is not read and may be Nothing.
			''' </summary>
			Public Shared Function Delete(ByVal t_consultant As Pelravia.Bank.Model.t_Consultant, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32

                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If
                Dim cmd As DbCommand
                Dim cmdText As New StringBuilder

                cmdText.AppendFormat("delete from t_Consultant")

                ' The WHERE clause is always present, so this method never produces an
                ' unconditional delete of the whole table.
                If String.IsNullOrEmpty(criteria) Then
                    cmdText.AppendFormat(" where ConsultantId =  {0}", db.BuildParameterName("ConsultantId"))
                Else
                    cmdText.AppendFormat(" where {0}", criteria)
                End If

                cmd = db.GetSqlStringCommand(cmdText.ToString())

                ' The key parameter is added only in the key-match case, keeping the parameter set
                ' in step with the text built above.
                If String.IsNullOrEmpty(criteria) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ConsultantId"), DbType.Int32, t_consultant.ConsultantId)
                End If

                Try
                    ' Returns the row count from ExecuteNonQuery, for example 0 when no row had
                    ' that ConsultantId.
                    If transaction Is Nothing Then
                        Return db.ExecuteNonQuery(cmd)
                    Else
                        Return db.ExecuteNonQuery(cmd, transaction)
                    End If
                Catch e As Exception
                    'some error occured. Bubble it to caller and encapsulate Exception object
                    Throw e
                Finally
                    'Close connection. 
                    If transaction Is Nothing Then
                        ' The caller's transaction connection is left open so it can still be
                        ' committed or rolled back.
                        If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                            cmd.Connection.Close()
                        End If
                    End If
                End Try
            End Function
		#End Region

		#Region "RetrieveByCriteria Methods"

			''' <summary>
			''' Worker for the retrieve methods. It runs "select * from t_Consultant" with an
			''' optional raw WHERE condition and maps every row into a new entity through BuildList.
			''' The result is an empty list, not Nothing, when no rows match.
			''' </summary>
			Public Shared Function Retrieve ( criteria As String, connectionStringName As String ) As List(Of Pelravia.Bank.Model.t_Consultant)
				Dim query As String = "select * from t_Consultant"
				' criteria is inserted verbatim as SQL text, so it must be a complete, valid
				' condition such as "Status = 1".
				If Not String.IsNullOrEmpty(criteria) Then
					query = query & " where " & criteria
				End If

                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                    db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                ' Declared outside the Try so the Finally block can still see it if ExecuteReader
                ' throws before assignment.
                Dim dataReader As DbDataReader = Nothing
                Try
                    ' The reader is fully consumed by BuildList before this method returns, so it
                    ' can be closed in Finally without losing data.
                    dataReader = DirectCast(db.ExecuteReader(CommandType.Text, query), DbDataReader)
                    Return BuildList(dataReader)
                Catch e As Exception
                    'some error occured. Bubble it to caller and encapsulate Exception object
                    Throw e
                Finally
                    'Close datareader if it is not null and not already closed by BuildList method
                    If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End Try
            End Function


			''' <summary>
			''' With no criteria and no connection name, this returns every row of the table from
			''' the default database.
			''' </summary>
			Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.t_Consultant)
				Retrieve = Retrieve(String.Empty, String.Empty)
			End Function

			Public Shared Function Retrieve ( criteria As String ) As List(Of Pelravia.Bank.Model.t_Consultant)
				Retrieve = Retrieve(criteria, String.Empty)
			End Function

		#End Region

		#Region "RetrieveByKey Methods"
			''' <summary>
			''' The key is formatted into a criteria string, for example 42 becomes "ConsultantId =
			''' 42", and passed through the general Retrieve path.
			''' </summary>
			Public Shared Function RetrieveByKey (  consultantid As Int32, connectionStringName As String ) As Pelravia.Bank.Model.t_Consultant
				 Dim retValue As List(Of Pelravia.Bank.Model.t_Consultant) = Retrieve(String.Format("ConsultantId = {0}", consultantid), connectionStringName)
				 ' No matching row yields Nothing rather than an exception; if several rows
				 ' matched, only the first returned by the query is used.
				 If retValue.Count = 0 Then
					Return Nothing
				Else
					Return retValue(0)
				End If
			End Function

			Public Shared Function RetrieveByKey (  consultantid As Int32 ) As Pelravia.Bank.Model.t_Consultant
				RetrieveByKey =	RetrieveByKey(consultantid, String.Empty)
			End Function


		#End Region

		#Region "BuildList Method"
		''' <summary>
		''' Maps each row of an open reader to a new t_Consultant, reading columns by name. It
		''' advances the reader to its end but does not close it; closing is left to the caller.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.t_Consultant)

            Dim retList As New List(Of Pelravia.Bank.Model.t_Consultant)
            ' Each Read moves to the next row and returns False after the last, so an empty result
            ' leaves the list empty.
            While dataReader.Read()
                Dim t_consultant As New Pelravia.Bank.Model.t_Consultant()


                ' DBNull columns are skipped, so the matching property keeps whatever default the
                ' entity's constructor gives it.
                If Not IsDBNull(dataReader("ConsultantId")) Then _
                 t_consultant.ConsultantId = CInt(dataReader("ConsultantId"))


                If Not IsDBNull(dataReader("Name")) Then _
                 t_consultant.Name = CStr(dataReader("Name"))


                If Not IsDBNull(dataReader("PromotorName")) Then _
                 t_consultant.PromotorName = CStr(dataReader("PromotorName"))


                If Not IsDBNull(dataReader("TitleOfProposal")) Then _
                 t_consultant.TitleOfProposal = CStr(dataReader("TitleOfProposal"))


                If Not IsDBNull(dataReader("Experience")) Then _
                 t_consultant.Experience = CStr(dataReader("Experience"))


                ' CInt and CDate convert the provider's boxed values; a column whose stored type
                ' cannot convert would throw here and abort the whole list.
                If Not IsDBNull(dataReader("Status")) Then _
                 t_consultant.Status = CInt(dataReader("Status"))


                If Not IsDBNull(dataReader("CreatedBy")) Then _
                 t_consultant.CreatedBy = CInt(dataReader("CreatedBy"))


                If Not IsDBNull(dataReader("CreatedOn")) Then _
                 t_consultant.CreatedOn = CDate(dataReader("CreatedOn"))


                If Not IsDBNull(dataReader("LastModifiedBy")) Then _
                 t_consultant.LastModifiedBy = CInt(dataReader("LastModifiedBy"))


                If Not IsDBNull(dataReader("LastModifiedOn")) Then _
                 t_consultant.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                ' A new entity is created per row, so entries in the list never share state.
                retList.Add(t_consultant)

            End While
            BuildList = retList
        End Function

			#End Region

		#Region "BuildList From DataTable"

			''' <summary>
			''' Converts DataTable rows into entities by reflection, copying each column whose name
			''' equals a property name. An empty table gives Nothing rather than an empty list, so
			''' callers must check for Nothing.
			''' </summary>
			Public Shared Function ToListOfObjects ( dt As DataTable ) As List(Of Pelravia.Bank.Model.t_Consultant)
				If dt.Rows.Count = 0 Then
					Return Nothing
				End IF

				Dim retList As New List(Of Pelravia.Bank.Model.t_Consultant)
				Dim t_consultant As New Pelravia.Bank.Model.t_Consultant()
				' The property list is read once from a throwaway instance and reused for every
				' row, avoiding repeated reflection calls.
				Dim columnsPropertyInfos() As System.Reflection.PropertyInfo = t_consultant.[GetType]().GetProperties()
				Dim row as DataRow

				For i As Integer = 0 To dt.Rows.Count - 1
					row = dt.Rows(i)
					' A fresh entity per row is required because the property setters write into
					' it in place.
					t_consultant = New Pelravia.Bank.Model.t_Consultant()
					
					For Each propertyInfo As System.Reflection.PropertyInfo In columnsPropertyInfos
						' Every public property must have a column of the same name; the DataRow
						' indexer throws for a missing column. DBNull becomes Nothing, which
						' clears a nullable property.
						If (row(propertyInfo.Name) Is DBNull.Value) Then
							propertyInfo.SetValue(t_consultant, Nothing, Nothing)
						Else
							' The stored value is assigned as-is, so the column's type must
							' already match the property type, for example Int32 for ConsultantId.
							propertyInfo.SetValue(t_consultant, row(propertyInfo.Name), Nothing)
						End If
					Next

					retList.Add(t_consultant)
				Next
				t_consultant = nothing
				columnsPropertyInfos = nothing
				Return retList
			End Function

			''' <summary>
			''' Builds a DataTable with one column per entity property and one row per list item. An
			''' empty list gives Nothing, so the first item is always available for reading the
			''' property types.
			''' </summary>
			Public Shared Function ToDataTable ( t_consultantList As List(Of Pelravia.Bank.Model.t_Consultant) ) As DataTable
				If t_consultantList.Count = 0 Then
					Return Nothing
				End IF

 				' Property information comes from the first element's runtime type, so all
 				' elements are expected to share that type.
 				Dim columnsPropertyInfos() As System.Reflection.PropertyInfo = t_consultantList(0).[GetType]().GetProperties()
				Dim retDataTable As New DataTable
				Dim reDataRow As DataRow

				For Each propertyInfo As System.Reflection.PropertyInfo In columnsPropertyInfos
					' DataColumn does not accept Nullable types, so generic properties get a
					' column of their underlying type instead.
					If propertyInfo.PropertyType.IsGenericType Then
						' The underlying type name is parsed from the type's text. For example,
						' "System.Nullable`1[System.Int32]" is cut at the first "[" and stripped
						' of brackets to give "System.Int32". Type.GetType then resolves it
						' without throwing and ignoring case.
						retDataTable.Columns.Add(new DataColumn(propertyInfo.Name,System.Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", "") , false, true)))
					Else 
						retDataTable.Columns.Add(new DataColumn(propertyInfo.Name,propertyInfo.PropertyType))
					End If
				Next

				' Rows are added in list order, so the row at index i corresponds to
				' t_consultantList(i).
				For i As Integer = 0 To  t_consultantList.Count - 1
					Dim t_consultant As Pelravia.Bank.Model.t_Consultant = t_consultantList(i)
					reDataRow = retDataTable.NewRow()

					For Each propertyInfo As System.Reflection.PropertyInfo In columnsPropertyInfos
						' Nothing values, such as an unset nullable or a Nothing string, are
						' stored as DBNull because a DataRow cannot hold Nothing.
						if propertyInfo.GetValue(t_consultant, Nothing) Is Nothing Then
							reDataRow(propertyInfo.Name) = DBNull.Value
						Else 
							reDataRow(propertyInfo.Name) = propertyInfo.GetValue(t_consultant, Nothing)
						End If
					Next
 					' NewRow only creates a row with the table's schema; it becomes part of the
 					' table only once added here.
 					retDataTable.Rows.Add(reDataRow)
 				Next
				reDataRow = Nothing
				columnsPropertyInfos = nothing
				Return retDataTable
			End Function
		#End Region

	End Class

End Namespace
