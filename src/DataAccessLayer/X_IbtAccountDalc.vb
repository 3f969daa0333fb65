Imports Pelravia.Bank.Model
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection

Namespace DataAccessLayer
    Public Class x_IbtAccountDalc

#Region "Create"
        ''' <summary>
        ''' The overloads down to the full Insert only fill in defaults. They pass no transaction
        ''' and an empty connection name, which means the configured default. They also use a
        ''' throwaway local when the caller does not ask for the new identity.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_ibtaccount As x_IbtAccount)
            Dim IbtAccountId As Integer = 0
            Insert(x_ibtaccount, TryCast(Nothing, DbTransaction), String.Empty, IbtAccountId)
        End Sub

        Public Shared Sub Insert(ByVal x_ibtaccount As x_IbtAccount, ByVal connectionStringName As String)
            Dim IbtAccountId As Integer = 0
			Insert(x_ibtaccount, Nothing, connectionStringName, IbtAccountId)
        End Sub

        ''' <summary>
        ''' The ByRef id overloads hand back the identity the database generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_ibtaccount As x_IbtAccount, ByRef IbtAccountId As Integer)
            Insert(x_ibtaccount, TryCast(Nothing, DbTransaction), String.Empty, IbtAccountId)
        End Sub

        Public Shared Sub Insert(ByVal x_ibtaccount As x_IbtAccount, ByVal connectionStringName As String, ByRef IbtAccountId As Integer)
			Insert(x_ibtaccount, Nothing, connectionStringName, IbtAccountId)
        End Sub

        Public Shared Sub Insert(ByVal x_ibtaccount As x_IbtAccount, ByVal transaction As DbTransaction, ByRef IbtAccountId As Integer)
            Insert(x_ibtaccount, transaction, String.Empty, IbtAccountId)
        End Sub

        Public Shared Sub Insert(ByVal x_ibtaccount As x_IbtAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim IbtAccountId As Integer = 0
            Insert(x_ibtaccount, transaction, connectionStringName, IbtAccountId)
        End Sub

        Public Shared Sub Insert(ByVal x_ibtaccount As x_IbtAccount, ByVal transaction As DbTransaction)
            Dim IbtAccountId As Integer = 0
            Insert(x_ibtaccount, transaction, String.Empty, IbtAccountId)
        End Sub

        ''' <summary>
        ''' Builds a parameterized INSERT of all six columns except IbtAccountId, runs it with
        ''' ExecuteScalar and stores the returned identity in IbtAccountId. The model object itself
        ''' is not given the new key.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_ibtaccount As x_IbtAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef IbtAccountId As Integer)
            Dim db As Database
            ' A null or empty name falls back to the name held in
            ' ConfigManager.ConnectionStringName. Update, Delete and Retrieve repeat the same
            ' choice.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCmd As DbCommand
            Dim sqlInsertQuery As New StringBuilder
			sqlInsertQuery.Append("insert into x_IbtAccount(")
			' IbtAccountId is left out of the column list, so the database supplies its value.
			sqlInsertQuery.Append("[OrgElementId], [IbtAccount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlInsertQuery.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix. The same names must be
			' passed again when the parameters are added below, or they will not bind to these
			' placeholders.
			sqlInsertQuery.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
			sqlInsertQuery.AppendFormat(",{0}", db.BuildParameterName("IbtAccount"))
			sqlInsertQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlInsertQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlInsertQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlInsertQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlInsertQuery.Append(")")
			' Running scope_identity in the same batch makes the single scalar result the identity
			' created by this insert, e.g. 42 for the new row. It is not one created in another
			' scope, such as a trigger.
			sqlInsertQuery.Append(" select scope_identity()")
            dbCmd = db.GetSqlStringCommand(sqlInsertQuery.ToString())
			
            Dim value As Object
            ' A property left as Nothing is written as NULL. Integer.MinValue gets no special
            ' treatment here, unlike in Update, where it also becomes NULL.
            If x_ibtaccount.OrgElementId IsNot Nothing Then
                value = x_ibtaccount.OrgElementId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCmd, db.BuildParameterName("OrgElementId"), DbType.Int32, value)


			If x_ibtaccount.IbtAccount IsNot Nothing Then
				value = x_ibtaccount.IbtAccount
			Else
				value = DBNull.Value
			End If
            db.AddInParameter(dbCmd, db.BuildParameterName("IbtAccount"), DbType.Int32, value)


			If x_ibtaccount.CreatedBy IsNot Nothing Then
				value = x_ibtaccount.CreatedBy
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

			' Both Nothing and DateTime.MinValue are written as NULL, so an unset date never
			' reaches the table as the minimum date.
			If x_ibtaccount.CreatedOn IsNot Nothing AndAlso x_ibtaccount.CreatedOn.Value <> DateTime.MinValue Then
				value = x_ibtaccount.CreatedOn
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

			If x_ibtaccount.LastModifiedBy IsNot Nothing Then
				value = x_ibtaccount.LastModifiedBy
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

			If x_ibtaccount.LastModifiedOn IsNot Nothing AndAlso x_ibtaccount.LastModifiedOn.Value <> DateTime.MinValue Then
				value = x_ibtaccount.LastModifiedOn
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

            Try
               
                    If transaction Is Nothing Then
                        ' The scope_identity result comes back as an Object, and CInt converts it
                        ' to the Integer handed back through IbtAccountId.
                        IbtAccountId = CInt(db.ExecuteScalar(dbCmd))
                    Else
                        IbtAccountId = CInt(db.ExecuteScalar(dbCmd, transaction))
                    End If
                ' set the identity column value

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when the call brought no transaction. With a
                ' transaction, the connection belongs to the caller and must stay open for its
                ' later commands and the commit.
                If transaction Is Nothing Then
                    If dbCmd.Connection IsNot Nothing Then
                        If dbCmd.Connection.State = ConnectionState.Open Then
                            dbCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub
#End Region

#Region "Modify"
        ''' <summary>
        ''' These overloads forward with Nothing for criteria and transaction, and an empty
        ''' connection name where none is given. A Nothing criteria makes the statement match the
        ''' row by the object's IbtAccountId.
        ''' </summary>
        Public Shared Function Update(ByVal x_ibtaccount As x_IbtAccount) As Integer
            Return Update(x_ibtaccount, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_ibtaccount As x_IbtAccount, ByVal transaction As DbTransaction) As Integer
            Return Update(x_ibtaccount, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_ibtaccount As x_IbtAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_ibtaccount, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_ibtaccount As x_IbtAccount, ByVal criteria As String) As Integer
            Return Update(x_ibtaccount, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_ibtaccount As x_IbtAccount, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_ibtaccount, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_ibtaccount As x_IbtAccount, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_ibtaccount, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Writes only the properties that are not Nothing and returns the number of rows the
        ''' UPDATE affected. If every property is Nothing, it returns 0 without running any SQL.
        ''' </summary>
        Public Shared Function Update(ByVal x_ibtaccount As x_IbtAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCmd As DbCommand
            ' Despite its name, this builder first holds only the SET list. The WHERE clause is
            ' appended afterwards, and the "update ... set" prefix is inserted at the front last.
            Dim sqlInsertQuery As New StringBuilder

            If x_ibtaccount.OrgElementId IsNot Nothing Then
                ' A separator goes in only once the builder already has text, so the list never
                ' starts with a comma.
                If Not String.IsNullOrEmpty(sqlInsertQuery.ToString()) Then
                    sqlInsertQuery.Append(", ")
                End If
                sqlInsertQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If
            If x_ibtaccount.IbtAccount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlInsertQuery.ToString()) Then
                    sqlInsertQuery.Append(", ")
                End If
                sqlInsertQuery.AppendFormat("IbtAccount = {0}", db.BuildParameterName("IbtAccount"))
            End If
			If x_ibtaccount.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlInsertQuery.ToString()) Then
					sqlInsertQuery.Append(", ")
				End If
				sqlInsertQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If x_ibtaccount.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlInsertQuery.ToString()) Then
					sqlInsertQuery.Append(", ")
				End If
				sqlInsertQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If x_ibtaccount.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlInsertQuery.ToString()) Then
					sqlInsertQuery.Append(", ")
				End If
				sqlInsertQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If x_ibtaccount.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlInsertQuery.ToString()) Then
					sqlInsertQuery.Append(", ")
				End If
				sqlInsertQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

            ' With no column to set there is no valid statement, so 0 is returned as though no row
            ' changed.
            If sqlInsertQuery.Length = 0 Then
                Return 0
            End If

            'Setting the Where Clause
            If String.IsNullOrEmpty(criteria) Then
                ' Worked case: only OrgElementId set and no criteria gives "update x_IbtAccount
                ' set OrgElementId = p  where IbtAccountId = p", where each p is the prefixed
                ' parameter name.
                sqlInsertQuery.AppendFormat("  where  IbtAccountId = {0}", db.BuildParameterName("IbtAccountId"))
            Else
                ' A non-empty criteria is placed verbatim after WHERE and replaces the key match,
                ' so the update may touch any number of rows.
                sqlInsertQuery.AppendFormat(" where {0}", criteria)
            End If

            'Setting the Update Command
            sqlInsertQuery.Insert(0, "update x_IbtAccount set ")
            dbCmd = db.GetSqlStringCommand(sqlInsertQuery.ToString())
            If x_ibtaccount.OrgElementId IsNot Nothing Then
                ' Integer.MinValue marks "set this column to NULL", because Nothing already means
                ' "leave this column unchanged".
                If x_ibtaccount.OrgElementId.Value = Integer.MinValue Then
                        db.AddInParameter(dbCmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("OrgElementId"), DbType.Int32, x_ibtaccount.OrgElementId)
                End If
            End If

            If x_ibtaccount.IbtAccount IsNot Nothing Then
                If x_ibtaccount.IbtAccount.Value = Integer.MinValue Then
                    db.AddInParameter(dbCmd, db.BuildParameterName("IbtAccount"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCmd, db.BuildParameterName("IbtAccount"), DbType.Int32, x_ibtaccount.IbtAccount)
                End If
            End If	
		
			If x_ibtaccount.CreatedBy IsNot Nothing Then
                If x_ibtaccount.CreatedBy.Value = Integer.MinValue Then
                        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_ibtaccount.CreatedBy)
                End If
			End If

			If x_ibtaccount.CreatedOn IsNot Nothing Then
                ' For dates, DateTime.MinValue plays the same role and becomes NULL, while Nothing
                ' leaves the column out.
                If x_ibtaccount.CreatedOn.Value = DateTime.MinValue Then
                        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_ibtaccount.CreatedOn)
                End If
			End If

			If x_ibtaccount.LastModifiedBy IsNot Nothing Then
                If x_ibtaccount.LastModifiedBy.Value = Integer.MinValue Then
                        db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                        db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_ibtaccount.LastModifiedBy)
                End If
			End If

			If x_ibtaccount.LastModifiedOn IsNot Nothing Then
				If x_ibtaccount.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ibtaccount.LastModifiedOn)
				End If
			End If

            ' The key parameter is added only when the WHERE clause above refers to it. Its value
            ' is the object's IbtAccountId.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("IbtAccountId"), DbType.Int32, x_ibtaccount.IbtAccountId)

            End If
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCmd)
                Else
                    Return db.ExecuteNonQuery(dbCmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCmd.Connection IsNot Nothing Then
                        If dbCmd.Connection.State = ConnectionState.Open Then
                            dbCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Delete"

        ''' <summary>
        ''' Object overloads delete the row whose key is the object's IbtAccountId. Criteria
        ''' overloads pass Nothing for the object and delete every row the text matches.
        ''' </summary>
        Public Shared Function Delete(ByVal x_ibtaccount As x_IbtAccount) As Integer
            Return Delete(x_ibtaccount, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_ibtaccount As x_IbtAccount, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_ibtaccount, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_ibtaccount As x_IbtAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_ibtaccount, Nothing, transaction, connectionStringName)
        End Function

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
        ''' With empty criteria the object must not be Nothing, because its IbtAccountId supplies
        ''' the key. With criteria the object is not read at all. Returns the number of rows
        ''' deleted.
        ''' </summary>
        Public Shared Function Delete(ByVal x_ibtaccount As x_IbtAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCmd As DbCommand
            Dim sqlDeleteQuery As New StringBuilder
            sqlDeleteQuery.AppendFormat("delete from x_IbtAccount")
            If String.IsNullOrEmpty(criteria) Then
                sqlDeleteQuery.AppendFormat(" where IbtAccountId =  {0}", db.BuildParameterName("IbtAccountId"))
            Else
                ' The criteria text is used exactly as given after WHERE, so it must be valid SQL
                ' for this table.
                sqlDeleteQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCmd = db.GetSqlStringCommand(sqlDeleteQuery.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCmd, db.BuildParameterName("IbtAccountId"), DbType.Int32, x_ibtaccount.IbtAccountId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCmd)
                Else
                    Return db.ExecuteNonQuery(dbCmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCmd.Connection IsNot Nothing Then
                        If dbCmd.Connection.State = ConnectionState.Open Then
                            dbCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Retrieve"

        ''' <summary>
        ''' Runs "select * from x_IbtAccount", adding " where " and the criteria when given, and
        ''' maps each row through BuildList. An empty criteria returns every row, and no match
        ''' returns an empty list.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_IbtAccount)
            Dim sqlStr As String = "select * from x_IbtAccount"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlStr &= " where " & criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, sqlStr)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed here whether BuildList read it to the end or failed part
                ' way.
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function
         
        ''' <summary>
        ''' Both shorter overloads use the default connection name.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_IbtAccount)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_IbtAccount)
           Return Retrieve(criteria, String.Empty)
        End Function

		''' <summary>
		''' The key is formatted into criteria, e.g. 7 gives "IbtAccountId = 7". The first match is
		''' returned, or Nothing when no row has that key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal ibtaccountid As Integer, ByVal connectionStringName As String) As x_IbtAccount
            Dim x_ibtaccountList As List(Of x_IbtAccount) = Retrieve(String.Format("IbtAccountId = {0}", ibtaccountid), connectionStringName)
            If x_ibtaccountList.Count = 0 Then
                Return Nothing
            End If
			Return x_ibtaccountList(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal ibtaccountid As Integer) As x_IbtAccount
            Return RetrieveByKey(ibtaccountid, String.Empty)
		End Function

        '''''''''''''''''''''''''
        ' Data Access Methods '
        '''''''''''''''''''''''''

        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_IbtAccount)
			' Columns are read by name, so the result set must contain all seven. A NULL column
			' leaves the matching property as Nothing, and CInt or CDate converts each other
			' value.
			Dim x_ibtaccountList As New List(Of x_IbtAccount)
			Dim ibtAccountItem As x_IbtAccount
			Do While dataReader.Read()
				ibtAccountItem = New x_IbtAccount()
                If Not IsDBNull(dataReader("IbtAccountId")) Then ibtAccountItem.IbtAccountId = CInt(dataReader("IbtAccountId"))
                If Not IsDBNull(dataReader("OrgElementId")) Then ibtAccountItem.OrgElementId = CInt(dataReader("OrgElementId"))
                If Not IsDBNull(dataReader("IbtAccount")) Then ibtAccountItem.IbtAccount = CInt(dataReader("IbtAccount"))
				If Not IsDBNull(dataReader("CreatedBy")) Then ibtAccountItem.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not IsDBNull(dataReader("CreatedOn")) Then ibtAccountItem.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not IsDBNull(dataReader("LastModifiedBy")) Then ibtAccountItem.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If Not IsDBNull(dataReader("LastModifiedOn")) Then ibtAccountItem.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				x_ibtaccountList.Add(ibtAccountItem)
			Loop
			Return x_ibtaccountList
        End Function


        ''' <summary>
        ''' Maps rows to objects by reflection, copying the column whose name equals each public
        ''' property name. A table with no rows gives Nothing, not an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_IbtAccount)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim objList As New List(Of x_IbtAccount)
            Dim dr As DataRow
            Dim i As Integer
            Dim ibtAccountItem As New x_IbtAccount
            ' The property set includes any inherited public properties. The DataRow indexer
            ' throws when the table lacks a column for any one of them.
            Dim properties() As PropertyInfo = ibtAccountItem.GetType().GetProperties()
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                ibtAccountItem = New x_IbtAccount()
                For Each [property] As PropertyInfo In properties
                    ' DBNull becomes Nothing. Other values are passed on unchanged, so each
                    ' column's type must be assignable to its property.
                    If dr([property].Name) Is DBNull.Value Then
                        [property].SetValue(ibtAccountItem, Nothing, Nothing)
                    Else
                        [property].SetValue(ibtAccountItem, dr([property].Name), Nothing)
                    End If
                Next
                objList.Add(ibtAccountItem)
            Next
            ibtAccountItem = Nothing
            properties = Nothing
            Return objList
        End Function

        ''' <summary>
        ''' Builds one column per public property of the first item's runtime type and one row per
        ''' item. An empty list gives Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_ibtaccountList As List(Of x_IbtAccount)) As DataTable
            If x_ibtaccountList.Count = 0 Then
                Return Nothing
            End If
            Dim properties() As PropertyInfo = x_ibtaccountList(0).GetType().GetProperties()
            Dim dt As New DataTable
            Dim i As Integer = 0
            While i < properties.Length
                Dim [property] As PropertyInfo = properties(i)
                ' A DataColumn cannot have a Nullable type, so the underlying type is recovered
                ' from the type's name. For example, "System.Nullable`1[System.Int32]" is cut at
                ' "[" and its brackets removed, leaving "System.Int32". Type.GetType then looks
                ' that up without throwing and ignoring case.
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i += 1
            End While
            i = 0
            Dim dr As DataRow
            Dim ibtAccountItem As x_IbtAccount
            While i < x_ibtaccountList.Count
                ibtAccountItem = x_ibtaccountList(i)
                dr = dt.NewRow()
                For j As Integer = 0 To properties.Length - 1
                    Dim [property] As PropertyInfo = properties(j)
                    ' A property that is Nothing is stored as DBNull, which is how a DataRow holds
                    ' missing values.
                    If [property].GetValue(ibtAccountItem, Nothing) Is Nothing Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(ibtAccountItem, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End Function

#End Region

	End Class
End Namespace
