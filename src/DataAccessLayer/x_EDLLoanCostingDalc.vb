#Region "Using"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access class for the x_EDLLoanCosting table. Every public overload forwards to
	''' one full worker per operation (Insert, Update, Delete, Retrieve). That worker opens a
	''' Database from the named connection string, or from ConfigManager.ConnectionStringName when
	''' the name is empty, and builds parameterised SQL text.
	''' </summary>
	Public Class x_EDLLoanCostingDalc
		#Region "Insert Methods"

		''' <summary>
		''' Convenience overloads fill the missing arguments with Nothing or String.Empty. Overloads
		''' without an EDLLoanCostingId argument pass the literal Nothing into the ByRef slot, so
		''' the new identity value is computed but thrown away.
		''' </summary>
		Public Shared Sub Insert(x_edlloancosting As x_EDLLoanCosting)
			Insert(x_edlloancosting, Nothing, String.Empty, Nothing)
		End Sub

		Public Shared Sub Insert(x_edlloancosting As x_EDLLoanCosting, connectionStringName As String)
			Insert(x_edlloancosting, Nothing, connectionStringName, Nothing)
		End Sub
		''' <summary>
		''' Use this form, or another overload taking ByRef EDLLoanCostingId, when the caller needs
		''' the identity of the inserted row.
		''' </summary>
		Public Shared Sub Insert(x_edlloancosting As x_EDLLoanCosting, ByRef EDLLoanCostingId As Integer)
			Insert(x_edlloancosting, Nothing, String.Empty, EDLLoanCostingId)
		End Sub

		Public Shared Sub Insert(x_edlloancosting As x_EDLLoanCosting,connectionStringName As String, ByRef EDLLoanCostingId As Integer)
			Insert(x_edlloancosting, Nothing, connectionStringName, EDLLoanCostingId)
		End Sub

		''' <summary>
		''' With a transaction, the insert runs on the transaction's connection and commits or rolls
		''' back with it.
		''' </summary>
		Public Shared Sub Insert(x_edlloancosting As x_EDLLoanCosting, transaction As DbTransaction, ByRef EDLLoanCostingId As Integer)
            Insert(x_edlloancosting, transaction, String.Empty, EDLLoanCostingId)
        End Sub

		Public Shared Sub Insert(x_edlloancosting As x_EDLLoanCosting, transaction As DbTransaction, connectionStringName As String)
			Insert(x_edlloancosting, transaction, connectionStringName, Nothing)
        End Sub

		Public Shared Sub Insert(x_edlloancosting As x_EDLLoanCosting, transaction As DbTransaction)
			Insert(x_edlloancosting, transaction, String.Empty, Nothing)
        End Sub
		''' <summary>
		''' Full insert worker. All eight data columns are always written, each nullable property as
		''' its value or DBNull, and the generated key is returned through EDLLoanCostingId. The key
		''' column is not in the column list, so the database assigns it.
		''' </summary>
		Public Shared Sub Insert(x_edlloancosting As x_EDLLoanCosting, transaction As DbTransaction, connectionStringName As String, ByRef EDLLoanCostingId As Integer)
			Dim db As Database
			' An empty or Nothing name falls back to the configured default connection string;
			' each overload that passes String.Empty relies on this.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim cmd As DbCommand
			Dim sqlCommand As New StringBuilder()

			sqlCommand.Append("insert into x_EDLLoanCosting(")
			' The column list and the parameter list below must stay in the same order and count.
			' Adding a column means adding it in all three places: here, the placeholders and the
			' AddInParameter calls.
			sqlCommand.Append("[EDLLoanId], [CostingType], [EDLLoanCostParameterId], [CostingValue], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")

			' BuildParameterName adds the provider's parameter prefix, so the same name must be
			' used when the parameter is added; otherwise the placeholder stays unbound.
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("EDLLoanId"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CostingType"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EDLLoanCostParameterId"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CostingValue"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			' The insert and the select run as one batch, so scope_identity() returns the key
			' created by this statement in this scope and not one made by a trigger or another
			' session.
			sqlCommand.Append(" select scope_identity()")

			cmd = db.GetSqlStringCommand(sqlCommand.ToString())

			Dim paramValue As Object

			' A property that is Nothing becomes SQL NULL. Unlike Update, Insert does not treat
			' Int32.MinValue or Decimal.MinValue as null, so those values are sent as real
			' numbers.
			If x_edlloancosting.EDLLoanId IsNot Nothing Then
				paramValue = x_edlloancosting.EDLLoanId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("EDLLoanId"), DbType.Int32, paramValue)

			If x_edlloancosting.CostingType IsNot Nothing Then
				paramValue = x_edlloancosting.CostingType
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CostingType"), DbType.Int32, paramValue)

			If x_edlloancosting.EDLLoanCostParameterId IsNot Nothing Then
				paramValue = x_edlloancosting.EDLLoanCostParameterId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("EDLLoanCostParameterId"), DbType.Int32, paramValue)

			If x_edlloancosting.CostingValue IsNot Nothing Then
				paramValue = x_edlloancosting.CostingValue
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CostingValue"), DbType.Decimal, paramValue)

			If x_edlloancosting.CreatedBy IsNot Nothing Then
				paramValue = x_edlloancosting.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			' Dates are nulled both when Nothing and when equal to DateTime.MinValue. An unset
			' DateTime (year 1) would fall outside SQL Server's datetime range, which starts at
			' 1753.
			If x_edlloancosting.CreatedOn IsNot Nothing AndAlso x_edlloancosting.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = x_edlloancosting.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If x_edlloancosting.LastModifiedBy IsNot Nothing Then
				paramValue = x_edlloancosting.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If x_edlloancosting.LastModifiedOn IsNot Nothing AndAlso x_edlloancosting.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = x_edlloancosting.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			
			' ExecuteScalar returns the scope_identity() value, which the database gives as a
			' numeric; CInt narrows it to Integer for the ByRef output.
			Try
				If transaction Is Nothing Then
					
                    EDLLoanCostingId = CInt(db.ExecuteScalar(cmd))
                    
				Else
					
                    EDLLoanCostingId = CInt(db.ExecuteScalar(cmd, transaction))
                    
                End If
			Catch ex As Exception
				' Any failure from the database propagates to the caller and EDLLoanCostingId
				' keeps its prior value.
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. A transaction's
				' connection belongs to the caller and must stay open until it commits or rolls
				' back.
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
	End Sub

		#End Region

		#Region "Update Methods"

		''' <summary>
		''' Update overloads without criteria target the single row whose EDLLoanCostingId equals
		''' the object's key.
		''' </summary>
		Public Shared Function Update(x_edlloancosting As x_EDLLoanCosting) As Integer
			Return Update(x_edlloancosting, Nothing, Nothing, String.Empty)
		End Function
		Public Shared Function Update(x_edlloancosting As x_EDLLoanCosting,transaction As DbTransaction) As Integer
            Return Update(x_edlloancosting, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(x_edlloancosting As x_EDLLoanCosting,transaction As DbTransaction, connectionStringName As String) As Integer
            Return Update(x_edlloancosting, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' With criteria, the text is placed after "where" exactly as given and the object's key is
        ''' ignored, so every matching row gets the same new values.
        ''' </summary>
        Public Shared Function Update(x_edlloancosting As x_EDLLoanCosting, criteria As String) As Integer
            Return Update(x_edlloancosting, criteria, Nothing, String.Empty)
        End Function
        
		Public Shared Function Update(x_edlloancosting As x_EDLLoanCosting,criteria As String, connectionStringName As String) As Integer
            Return Update(x_edlloancosting, criteria, Nothing, connectionStringName)
        End Function

		Public Shared Function Update(x_edlloancosting As x_EDLLoanCosting,criteria As String, transaction As DbTransaction) As Integer
			Return Update(x_edlloancosting, criteria, transaction, String.Empty)
        End Function
		''' <summary>
		''' Full update worker. Returns the number of rows affected, or 0 without touching the
		''' database when no property is set. A property that is Nothing is left out of the SET
		''' list, so that column keeps its stored value. A property set to its type's MinValue is
		''' written as NULL.
		''' </summary>
		Public Shared Function Update(x_edlloancosting As x_EDLLoanCosting, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim cmd As DbCommand

			Dim sqlCommand As New StringBuilder()

			If x_edlloancosting.EDLLoanId IsNot Nothing Then
				' A comma is added only once the SET list is non-empty, which keeps the separators
				' correct whatever subset of properties is present. For example, with only
				' EDLLoanId and CostingValue set, the list is "EDLLoanId = …, CostingValue = …".
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("EDLLoanId = {0}", db.BuildParameterName("EDLLoanId"))
			End If
			If x_edlloancosting.CostingType IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CostingType = {0}", db.BuildParameterName("CostingType"))
			End If
			If x_edlloancosting.EDLLoanCostParameterId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("EDLLoanCostParameterId = {0}", db.BuildParameterName("EDLLoanCostParameterId"))
			End If
			If x_edlloancosting.CostingValue IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CostingValue = {0}", db.BuildParameterName("CostingValue"))
			End If
			If x_edlloancosting.CreatedBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			' Here only the Nothing check applies. A CreatedOn equal to DateTime.MinValue is still
			' included in the SET list and is nulled by the parameter step further down.
			If x_edlloancosting.CreatedOn IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If x_edlloancosting.LastModifiedBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If x_edlloancosting.LastModifiedOn IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' An object with every property Nothing produces no SET clause. Returning 0 here
			' avoids sending the invalid statement "update … set where …".
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  EDLLoanCostingId = {0}", db.BuildParameterName("EDLLoanCostingId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			' The "update … set " prefix is inserted last, because the emptiness check above
			' depends on the builder holding only the SET list.
			sqlCommand.Insert(0, "update x_EDLLoanCosting set ")

			cmd = db.GetSqlStringCommand(sqlCommand.ToString())

			' Parameters are added under the same conditions as the SET clauses, so each
			' placeholder has exactly one bound value. MinValue is the sentinel for NULL. For
			' example, EDLLoanId = Int32.MinValue gives "EDLLoanId = <param>" bound to DBNull,
			' which clears the column.
			If x_edlloancosting.EDLLoanId IsNot Nothing Then
				If x_edlloancosting.EDLLoanId = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("EDLLoanId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("EDLLoanId"), DbType.Int32, x_edlloancosting.EDLLoanId)
				End If
			End If
			If x_edlloancosting.CostingType IsNot Nothing Then
				If x_edlloancosting.CostingType = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CostingType"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CostingType"), DbType.Int32, x_edlloancosting.CostingType)
				End If
			End If
			If x_edlloancosting.EDLLoanCostParameterId IsNot Nothing Then
				If x_edlloancosting.EDLLoanCostParameterId = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("EDLLoanCostParameterId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("EDLLoanCostParameterId"), DbType.Int32, x_edlloancosting.EDLLoanCostParameterId)
				End If
			End If
			If  x_edlloancosting.CostingValue IsNot Nothing Then
				If x_edlloancosting.CostingValue = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CostingValue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CostingValue"), DbType.Decimal, x_edlloancosting.CostingValue)
				End If
			End If
			If x_edlloancosting.CreatedBy IsNot Nothing Then
				If x_edlloancosting.CreatedBy = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_edlloancosting.CreatedBy)
				End If
			End If
			If x_edlloancosting.CreatedOn IsNot Nothing Then
				If x_edlloancosting.CreatedOn = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_edlloancosting.CreatedOn)
				End If
			End If
			If x_edlloancosting.LastModifiedBy IsNot Nothing Then
				If x_edlloancosting.LastModifiedBy = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_edlloancosting.LastModifiedBy)
				End If
			End If
			If x_edlloancosting.LastModifiedOn IsNot Nothing Then
				If x_edlloancosting.LastModifiedOn = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_edlloancosting.LastModifiedOn)
				End If
			End If
			' The key parameter is bound only on the no-criteria path, which is the only path
			' whose SQL contains its placeholder.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("EDLLoanCostingId"), DbType.Int32, x_edlloancosting.EDLLoanCostingId)
			End If
			' The return value is the affected-row count from ExecuteNonQuery. It is 0 when the
			' key matches no row, and it can be more than 1 when criteria are given.
			Try
				If transaction Is Nothing Then
				Return db.ExecuteNonQuery(cmd)
				Else
				Return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed only when this call owns it, that is,
				' when no transaction was passed.
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function
		#End Region

		#Region "Delete Methods"

		''' <summary>
		''' Delete overloads taking an object pass no criteria, so the row is chosen by the object's
		''' EDLLoanCostingId.
		''' </summary>
		Public Shared Function Delete(x_edlloancosting As x_EDLLoanCosting) As Integer
			Return Delete(x_edlloancosting, Nothing, Nothing, String.Empty)
		End Function
		Public Shared Function Delete(x_edlloancosting As x_EDLLoanCosting,transaction As DbTransaction) As Integer
			Return Delete(x_edlloancosting, Nothing, transaction, String.Empty)
		End Function
		Public Shared Function Delete(x_edlloancosting As x_EDLLoanCosting,transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(x_edlloancosting, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing for the object. This works because the worker reads
		''' the object only when criteria are empty.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function
		''' <summary>
		''' Full delete worker. It requires either non-empty criteria or a non-Nothing object; with
		''' neither, reading the key fails before any SQL runs. Returns the number of rows deleted.
		''' </summary>
		Public Shared Function Delete(x_edlloancosting As x_EDLLoanCosting, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim cmd As DbCommand

			Dim sqlCommand As New StringBuilder()

			sqlCommand.AppendFormat("delete from x_EDLLoanCosting")

            ' Without criteria, the statement is limited to one key. With criteria, the text is
            ' used verbatim and can match any number of rows.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where EDLLoanCostingId =  {0}", db.BuildParameterName("EDLLoanCostingId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlCommand.ToString())

            ' The key is read only here, so x_edlloancosting may be Nothing whenever criteria are
            ' supplied.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("EDLLoanCostingId"), DbType.Int32, x_edlloancosting.EDLLoanCostingId)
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
				' The connection is released only when no transaction was given, leaving a
				' caller's transaction connection open.
				If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        #End Region

#Region "Retrieve Methods"

		''' <summary>
		''' Full retrieve worker. It selects all columns, appends criteria after " where " when
		''' given, and maps each row with BuildList. Returns an empty list, not Nothing, when no row
		''' matches.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_EDLLoanCosting)
			Dim sqlCommand As String = "select * from x_EDLLoanCosting"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " + criteria
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing

			Try
                ' The reader must be fully read by BuildList before the Finally block closes it.
                ' The returned list is already filled, so closing afterwards is harmless.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), IDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed in Finally so it is released even when mapping a row
				' throws.
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' With no criteria and the default connection, every row of the table is returned.
		''' </summary>
		Public Shared Function Retrieve() As List(Of x_EDLLoanCosting)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(criteria As String) As List(Of x_EDLLoanCosting)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Formats the integer key into criteria text, for example 42 gives "EDLLoanCostingId =
		''' 42". Returns the first row found, or Nothing when the list is empty.
		''' </summary>
		Public Shared Function RetrieveByKey(edlloancostingid As Integer, connectionStringName As String) As x_EDLLoanCosting
			Dim x_edlloancostingList As List(Of x_EDLLoanCosting) = Retrieve(String.Format("EDLLoanCostingId = {0}", edlloancostingid), connectionStringName)

			If x_edlloancostingList.Count = 0 Then
				Return Nothing
			End If

			Return x_edlloancostingList(0)
		End Function

		Public Shared Function RetrieveByKey(edlloancostingid As Integer) As x_EDLLoanCosting
			Return RetrieveByKey(edlloancostingid, String.Empty)
		End Function

		''' <summary>
		''' Maps each reader row to a new object by column name, so the reader must expose every
		''' column named here or the indexer throws. A column that is DBNull leaves that property at
		''' the default of a freshly constructed object.
		''' </summary>
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of x_EDLLoanCosting)
			Dim x_edlloancostingList As New List(Of x_EDLLoanCosting)()

			' Read advances one row at a time and returns False after the last row. An empty
			' result therefore yields an empty list.
			While dataReader.Read()
				Dim x_edlloancosting As New x_EDLLoanCosting()
				If Not IsDBNull(dataReader("EDLLoanCostingId")) Then
					x_edlloancosting.EDLLoanCostingId = Convert.ToInt32(dataReader("EDLLoanCostingId"))
				End If
				If Not IsDBNull(dataReader("EDLLoanId")) Then
					x_edlloancosting.EDLLoanId = Convert.ToInt32(dataReader("EDLLoanId"))
				End If
				If Not IsDBNull(dataReader("CostingType")) Then
					x_edlloancosting.CostingType = Convert.ToInt32(dataReader("CostingType"))
				End If
				If Not IsDBNull(dataReader("EDLLoanCostParameterId")) Then
					x_edlloancosting.EDLLoanCostParameterId = Convert.ToInt32(dataReader("EDLLoanCostParameterId"))
				End If
				If Not IsDBNull(dataReader("CostingValue")) Then
					' CostingValue is converted with Convert.ToDecimal; the other numeric columns
					' use Convert.ToInt32, matching the DbType used when they are written.
					x_edlloancosting.CostingValue = Convert.ToDecimal(dataReader("CostingValue"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					x_edlloancosting.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					x_edlloancosting.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					x_edlloancosting.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					x_edlloancosting.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
				End If
				x_edlloancostingList.Add(x_edlloancosting)
			End While

			Return x_edlloancostingList
		End Function

#End Region

#Region "GetByCustomFields Methods"

#End Region

#Region "GetDataTable Methods"

        ''' <summary>
        ''' Turns a DataTable into objects by copying each row cell into the public property of the
        ''' same name. The table must have a column for every public property, or row(name) throws.
        ''' Returns Nothing, not an empty list, for a table with no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_EDLLoanCosting)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim x_edlloancostingList = New List(Of x_EDLLoanCosting)()
            Dim x_edlloancosting = New x_EDLLoanCosting()
            ' Property metadata is read once from a template instance and reused for every row.
            ' The template itself is discarded before any row is added.
            Dim properties = x_edlloancosting.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row = dt.Rows(i)
                ' A fresh object is created for each row, so every list entry is a separate
                ' instance.
                x_edlloancosting = New x_EDLLoanCosting()
                For Each [property] As Reflection.PropertyInfo In properties
                    ' DBNull cells become Nothing. Other values are assigned as stored, so each
                    ' column's type must be assignable to its property's type.
                    If row([property].Name) Is DBNull.Value Then
                        [property].SetValue(x_edlloancosting, Nothing, Nothing)
                    Else
                        [property].SetValue(x_edlloancosting, row([property].Name), Nothing)
                    End If
                Next

                x_edlloancostingList.Add(x_edlloancosting)
            Next

            x_edlloancosting = Nothing
            properties = Nothing

            Return x_edlloancostingList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item, then one row
        ''' per item. Returns Nothing for an empty list, and a Nothing list argument throws on
        ''' Count.
        ''' </summary>
        Public Shared Function ToDataTable(x_edlloancostingList As List(Of x_EDLLoanCosting)) As DataTable
            If x_edlloancostingList.Count = 0 Then
                Return Nothing
            End If

            Dim row As DataRow
            Dim properties = x_edlloancostingList(0).GetType().GetProperties()
            Dim dt = New DataTable()
            For i As Integer = 0 To properties.Length - 1
                Dim [property] = properties(i)
                ' DataColumn does not accept Nullable(Of T). A generic property type is therefore
                ' reduced to its type argument by its name. For example,
                ' "System.Nullable`1[System.Int32]" is cut at "[" to "[System.Int32]", and
                ' removing the brackets gives "System.Int32".
                If [property].PropertyType.IsGenericType Then
                    ' Type.GetType is called with throwOnError False and ignoreCase True, so a
                    ' name it cannot resolve returns Nothing instead of raising an error.
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next

            For i As Integer = 0 To x_edlloancostingList.Count - 1
                Dim x_edlloancosting = x_edlloancostingList(i)
                row = dt.NewRow()
                For Each [property] As Reflection.PropertyInfo In properties
                    ' GetValue is called twice per property. A property whose value is Nothing is
                    ' stored as DBNull.Value, because a DataRow cannot hold Nothing.
                    If [property].GetValue(x_edlloancosting, Nothing) Is Nothing Then
                        row([property].Name) = DBNull.Value
                    Else
                        row([property].Name) = [property].GetValue(x_edlloancosting, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i of the table corresponds to item i of the
                ' list.
                dt.Rows.Add(row)
            Next

            row = Nothing
            properties = Nothing

            Return dt
        End Function

#End Region

    End Class
End Namespace
