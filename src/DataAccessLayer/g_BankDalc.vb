Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    ''' <summary>
    ''' Every operation on g_Bank rows is a Shared method, and the short overloads all pass their
    ''' arguments on to one full overload per operation. Each full overload picks a database from
    ''' the connection string name, falling back to ConfigManager.ConnectionStringName when the name
    ''' is empty. When a transaction is given, the command runs inside it and the connection is left
    ''' open for the transaction's owner.
    ''' </summary>
    Public Class g_BankDalc

#Region "Insert Overloads"
        ''' <summary>
        ''' Inserts a record into the Bank database.
        ''' </summary>
        ''' <param name="g_bank">Object to be inserted</param>
        Public Overloads Shared Sub Insert(ByVal g_bank As g_Bank)
            ' This overload throws away the identity that the full overload writes back into this
            ' local. Callers who need the new key should use an overload with a ByRef BankId.
            Dim BankId As Integer = 0
            Insert(g_bank, Nothing, String.Empty, BankId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the Bank database.
        ''' <list type="bullet" >
        '''		<item>g_bank Object to be inserted</item>
        '''		<item>The name of ConnectionString to be read from configuration file</item>
        ''' </list>
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal g_bank As g_Bank, ByVal connectionStringName As String)
            Dim BankId As Integer = 0
            Insert(g_bank, Nothing, connectionStringName, BankId)
        End Sub

        ''' <summary>
        ''' BankId is ByRef, so after the call it holds the identity value that the database
        ''' produced for the new row.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal g_bank As g_Bank, ByRef BankId As Integer)
            Insert(g_bank, Nothing, String.Empty, BankId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal g_bank As g_Bank, ByVal connectionStringName As String, ByRef BankId As Integer)
            Insert(g_bank, Nothing, connectionStringName, BankId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal g_bank As g_Bank, ByVal transaction As System.Data.Common.DbTransaction, ByRef BankId As Integer)
            Insert(g_bank, transaction, String.Empty, BankId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal g_bank As g_Bank, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            Dim BankId As Integer = 0
            Insert(g_bank, transaction, connectionStringName, BankId)
        End Sub


        Public Overloads Shared Sub Insert(ByVal g_bank As g_Bank, ByVal transaction As System.Data.Common.DbTransaction)
            Dim BankId As Integer = 0
            Insert(g_bank, transaction, String.Empty, BankId)
        End Sub

        ''' <summary>
        ''' Every insert overload ends here. Null reference fields and unset nullable fields become
        ''' DBNull in the row, and the new identity is written into BankId. A Nothing transaction
        ''' makes the command run on its own connection. A non-Nothing transaction makes it run in
        ''' that transaction.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal g_bank As g_Bank, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef BankId As Integer)
            Dim db As Database

            ' Both Nothing and the empty string select the configured default connection.
            ' Forwarding overloads pass String.Empty to mean "use the default".
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim sqlCommand As DbCommand

            Dim value As Object
            Dim sqlQuery As New StringBuilder()
            sqlQuery.Append("insert into g_Bank(")
            ' The column list and the seven placeholders that follow must stay in the same order,
            ' because INSERT matches values to columns by position. Adding a column means
            ' extending this list, the placeholder lines and the parameter block below together.
            sqlQuery.Append("[Code], [Name], [Location], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix. For example, with a
            ' provider whose prefix is @, the finished statement reads "insert into g_Bank(...)
            ' values( @Code, @Name, ...) select scope_identity()".
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("Code"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Name"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Location"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            ' This is appended to the same batch so that ExecuteScalar returns the identity
            ' generated by this insert, in this scope, instead of a row count.
            sqlQuery.Append(" select scope_identity()")

            sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            If (Not g_bank.Code Is Nothing) Then
                value = g_bank.Code
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("Code"), DbType.String, value)
            If (Not g_bank.Name Is Nothing) Then
                value = g_bank.Name
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("Name"), DbType.String, value)
            If (Not g_bank.Location Is Nothing) Then
                value = g_bank.Location
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("Location"), DbType.String, value)
            ' Insert does not check CreatedBy and LastModifiedBy for Int32.MinValue. So a MinValue
            ' held in them is stored as that number, whereas Update turns it into NULL.
            If (g_bank.CreatedBy.HasValue) Then
                value = g_bank.CreatedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
            ' DateTime.MinValue counts as "not set" and is stored as NULL. For example, CreatedOn
            ' = New DateTime(1, 1, 1) inserts NULL, not that date.
            If (g_bank.CreatedOn.HasValue AndAlso g_bank.CreatedOn.Value <> DateTime.MinValue) Then
                value = g_bank.CreatedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
            If (g_bank.LastModifiedBy.HasValue) Then
                value = g_bank.LastModifiedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
            If (g_bank.LastModifiedOn.HasValue AndAlso g_bank.LastModifiedOn.Value <> DateTime.MinValue) Then
                value = g_bank.LastModifiedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

            Try
                If transaction Is Nothing Then
                    ' scope_identity comes back as a numeric value, and CType converts it to
                    ' Integer. For example, a returned 42D becomes 42. A NULL result cannot be
                    ' converted, so the cast fails in that case.
                    BankId = CType(db.ExecuteScalar(sqlCommand), Integer)
                Else
                    BankId = CType(db.ExecuteScalar(sqlCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when there is no transaction. A transaction's
                ' connection must stay open so that the caller can run further commands and commit
                ' or roll back.
                If transaction Is Nothing Then
                    If (sqlCommand.Connection Is Nothing = False) AndAlso (sqlCommand.Connection.State = ConnectionState.Open) Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region


#Region "Update Overload"

        ''' <summary>
        ''' Updates a record in the Bank database.
        ''' </summary>
        ''' <param name="g_bank">Object to be updated</param>
        Public Overloads Shared Function Update(ByVal g_bank As g_Bank) As Integer
            ' A Nothing criteria means the full overload matches the row by g_bank.BankId.
            Update = Update(g_bank, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the Bank database.
        ''' <list type="bullet" >
        '''		<item>Object to be updated</item>
        '''		<item>Transaction object</item>
        ''' </list>
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_bank As g_Bank, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' The transaction argument sits third in the full overload, after criteria, so Nothing
            ' is placed in the criteria slot.
            Update = Update(g_bank, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the Bank database.
        ''' <list type="bullet" >
        '''		<item>Object to be updated</item>
        '''		<item>Transaction object</item>
        '''		<item>The name of ConnectionString to be read from configuration file</item>
        ''' </list>
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_bank As g_Bank, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(g_bank, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the Bank database.
        ''' <list type="bullet" >
        '''		<item>Object to be updated</item>
        '''		<item>Criteria</item>
        ''' </list>
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_bank As g_Bank, ByVal criteria As String) As Integer
            Update = Update(g_bank, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the Bank database.
        ''' <list type="bullet" >
        '''		<item>Object to be updated</item>
        '''		<item>Criteria</item>
        '''		<item>The name of ConnectionString to be read from configuration file</item>
        ''' </list>
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_bank As g_Bank, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(g_bank, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the Bank database.
        ''' <list type="bullet" >
        '''		<item>Object to be updated</item>
        '''		<item>Criteria</item>
        '''		<item>Transaction object</item>
        ''' </list>
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_bank As g_Bank, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Update = Update(g_bank, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the Bank database. 
        ''' </summary>
        Public Overloads Shared Function Update(ByVal g_bank As g_Bank, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            ' The SET list is built from the same conditions as the parameter block further down.
            ' Each column placeholder added here must get its matching parameter there, or the
            ' command has a placeholder with no value.
            If (Not g_bank.Code Is Nothing) Then
                ' A separator is written only when something is already in the builder. This keeps
                ' a leading comma off the first assignment, whichever fields are present.
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If
            If (Not g_bank.Name Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If
            If (Not g_bank.Location Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Location = {0}", db.BuildParameterName("Location"))
            End If
            If (g_bank.CreatedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, a DateTime.MinValue date still takes part here, because HasValue is
            ' True. It is written as NULL by the parameter block below.
            If (g_bank.CreatedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (g_bank.LastModifiedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (g_bank.LastModifiedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' No set field means there is no valid SET clause, so 0 is reported as "no rows
            ' changed" before any command is built.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is matched by its key parameter. With criteria, the text
            ' is placed after "where" verbatim, and g_bank.BankId is ignored.
            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat("  where  BankId = {0}", db.BuildParameterName("BankId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted at position 0 only now, because the empty-builder checks
            ' above rely on the builder holding nothing but assignments. For example, with Name
            ' and LastModifiedOn set and no criteria, the result is "update g_Bank set Name =
            ' @Name, LastModifiedOn = @LastModifiedOn  where  BankId = @BankId" when the prefix is
            ' @.
            sqlQuery.Insert(0, "update g_Bank set ")
            sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If (Not g_bank.Code Is Nothing) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Code"), DbType.String, g_bank.Code)
            End If
            If (Not g_bank.Name Is Nothing) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Name"), DbType.String, g_bank.Name)
            End If
            If (Not g_bank.Location Is Nothing) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Location"), DbType.String, g_bank.Location)
            End If
            If (g_bank.CreatedBy.HasValue) Then
                ' Int32.MinValue is the marker for "set this column to NULL". Any other value is
                ' written as is.
                If (g_bank.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_bank.CreatedBy)
                End If
            End If
            If (g_bank.CreatedOn.HasValue) Then
                If (g_bank.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_bank.CreatedOn)
                End If
            End If
            If (g_bank.LastModifiedBy.HasValue) Then
                If (g_bank.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_bank.LastModifiedBy)
                End If
            End If
            If (g_bank.LastModifiedOn.HasValue) Then
                If (g_bank.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_bank.LastModifiedOn)
                End If
            End If
            ' The BankId parameter is added only when the key clause was used. Criteria text
            ' therefore cannot refer to a BankId parameter.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("BankId"), DbType.Int32, g_bank.BankId)
            End If

            Try
                If transaction Is Nothing Then
                    Update = db.ExecuteNonQuery(sqlCommand)
                Else
                    Update = db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Same connection rule as in Insert: the connection is closed only outside a
                ' transaction.
                If transaction Is Nothing Then
                    If (sqlCommand.Connection Is Nothing = False) AndAlso (sqlCommand.Connection.State = ConnectionState.Open) Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region


#Region "Delete Overload"

        ''' <summary>
        ''' Deletes a record from the Bank database.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal g_bank As g_Bank) As Integer
            ' Deletes the row whose key equals g_bank.BankId. Returns the number of rows removed,
            ' which is 0 when no row has that key.
            Delete = Delete(g_bank, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the Bank database.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal g_bank As g_Bank, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Delete = Delete(g_bank, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the Bank database.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal g_bank As g_Bank, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(g_bank, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a record from the Bank database.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            ' These criteria overloads pass Nothing for g_bank. That works because the full
            ' overload reads g_bank only when criteria is empty.
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the Bank database.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a record from the Bank database.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the Bank database.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal g_bank As g_Bank, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As DbCommand

            Dim sqlQuery As New StringBuilder()
            sqlQuery.AppendFormat("delete from g_Bank")
            If (String.IsNullOrEmpty(criteria)) Then
                ' The key is bound as a parameter and is not written into the text. Only the
                ' criteria branch puts caller text into the SQL.
                sqlQuery.AppendFormat(" where BankId =  {0}", db.BuildParameterName("BankId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' This check must match the one used to build the WHERE clause, so that a parameter is
            ' added exactly when its placeholder exists.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("BankId"), DbType.Int32, g_bank.BankId)
            End If

            Try
                If transaction Is Nothing Then
                    Delete = db.ExecuteNonQuery(sqlCommand)
                Else
                    Delete = db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction owns it.
                If transaction Is Nothing Then
                    If (sqlCommand.Connection Is Nothing = False) AndAlso (sqlCommand.Connection.State = ConnectionState.Open) Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region


#Region "Retrieve Overloads"

        ''' <summary>
        '''	Retrieves a collection of objects of type Bank.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_Bank)
            Dim db As Database
            Dim dataReader As DbDataReader

            Dim sqlQuery As String = "select * from g_Bank"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If

            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            dataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                ' The Return expression is evaluated before Finally runs, so BuildList has read
                ' every row before the reader is closed. The list that comes back does not depend
                ' on the reader.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' dataReader starts as Nothing, so a failure inside ExecuteReader skips the close
                ' instead of touching a reader that does not exist.
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        '''	Retrieves a collection of objects of type Bank.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of g_Bank)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        '''	Retrieves a collection of objects of type Bank.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of g_Bank)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

#End Region


#Region "Retrieve BY-Primary keys Overloads"

        Public Overloads Shared Function RetrieveByKey(ByVal bankid As System.Int32, ByVal connectionStringName As String) As g_Bank
            ' The key is formatted into the criteria. For example, bankid 7 gives "BankId = 7", so
            ' the query becomes "select * from g_Bank where BankId = 7". If several rows came
            ' back, only the first would be returned. No row gives Nothing, not an exception.
            Dim rValue As List(Of g_Bank) = Retrieve(String.Format("BankId = {0}", bankid), connectionStringName)
            If (rValue.Count = 0) Then
                Return Nothing
            Else
                Return rValue(0)
            End If
        End Function

        Public Overloads Shared Function RetrieveByKey(ByVal bankid As System.Int32) As g_Bank
            RetrieveByKey = RetrieveByKey(bankid, String.Empty)
        End Function

#End Region


#Region "Private Method"


        ''' <summary>
        ''' Each call to Read advances one row and creates one g_Bank. Columns are looked up by
        ''' name, so the result set must contain all eight named columns. A DBNull column leaves
        ''' that property at the value a new g_Bank already has.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_Bank)

            Dim g_bankList As New List(Of g_Bank)
            Dim bankItem As g_Bank
            While dataReader.Read()
                bankItem = New g_Bank
                If Not IsDBNull(dataReader("BankId")) Then bankItem.BankId = CType(dataReader("BankId"), Int32)
                If Not IsDBNull(dataReader("Code")) Then bankItem.Code = CType(dataReader("Code"), String)
                If Not IsDBNull(dataReader("Name")) Then bankItem.Name = CType(dataReader("Name"), String)
                If Not IsDBNull(dataReader("Location")) Then bankItem.Location = CType(dataReader("Location"), String)
                If Not IsDBNull(dataReader("CreatedBy")) Then bankItem.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                If Not IsDBNull(dataReader("CreatedOn")) Then bankItem.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("LastModifiedBy")) Then bankItem.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                If Not IsDBNull(dataReader("LastModifiedOn")) Then bankItem.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                g_bankList.Add(bankItem)
            End While
            Return g_bankList

        End Function

        ''' <summary>
        ''' Returns Nothing, not an empty list, for a table with no rows. Every property returned by
        ''' GetProperties is read from a column of the same name, so the table needs a column for
        ''' each of them. DBNull is written as Nothing. Other values are set as they are, so each
        ''' column's type must be assignable to its property.
        ''' </summary>
        Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_Bank)

            If dt.Rows.Count.Equals(0) Then Return Nothing
            Dim g_bankList As New List(Of g_Bank)
            Dim bankItem As New g_Bank
            ' The property array is taken once from a throwaway instance and reused for every row.
            ' The instance is replaced inside the loop before it is used.
            Dim properties() As PropertyInfo = bankItem.GetType().GetProperties()
            Dim dr As DataRow
            For irow As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(irow)
                ' A new object is created for each row. Reusing one instance would make every list
                ' entry the same object holding the last row's values.
                bankItem = New g_Bank()
                For iCol As Integer = 0 To properties.Length - 1
                    Dim property_Renamed As PropertyInfo = properties(iCol)
                    If dr(property_Renamed.Name) Is DBNull.Value Then
                        property_Renamed.SetValue(bankItem, Nothing, Nothing)
                    Else
                        property_Renamed.SetValue(bankItem, dr(property_Renamed.Name), Nothing)
                    End If
                Next
                g_bankList.Add(bankItem)
            Next
            bankItem = Nothing
            properties = Nothing
            Return g_bankList

        End Function

        ''' <summary>
        ''' Returns Nothing for an empty list. Otherwise the table has one column per public
        ''' property of the first item, and one row per item. Nothing values become DBNull, so the
        ''' table can later be read back by ToListOfObjects.
        ''' </summary>
        Public Overloads Shared Function ToDataTable(ByVal g_bankList As List(Of g_Bank)) As DataTable

            If g_bankList.Count.Equals(0) Then Return Nothing
            Dim properties() As PropertyInfo = g_bankList(0).GetType().GetProperties()
            Dim dataTable_Renamed As New DataTable
            Dim iCol As Integer = 0
            While (iCol < properties.Length)
                Dim property_Renamed As PropertyInfo = properties(iCol)
                ' A DataColumn cannot take Nullable(Of T), so the inner type name is cut out of
                ' the type's text. For example, "System.Nullable`1[System.Int32]" is cut from "["
                ' to give "[System.Int32]", and removing the brackets leaves "System.Int32".
                ' Type.GetType is called with throwOnError False and ignoreCase True, so an
                ' unresolved name yields Nothing instead of an exception.
                If (property_Renamed.PropertyType.IsGenericType) Then
                    dataTable_Renamed.Columns.Add(New DataColumn(property_Renamed.Name, Type.GetType(property_Renamed.PropertyType.ToString.Substring(property_Renamed.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dataTable_Renamed.Columns.Add(New DataColumn(property_Renamed.Name, property_Renamed.PropertyType))
                End If
                iCol = (iCol + 1)
            End While
            Dim dataRow_Renamed As DataRow
            Dim irow As Integer = 0
            While irow < g_bankList.Count
                Dim bankItem As g_Bank = g_bankList(irow)
                dataRow_Renamed = dataTable_Renamed.NewRow
                ' iCol is reused here as the For variable, which resets it to 0 for every item. It
                ' takes the values 0 up to properties.Length - 1, just as in the column loop.
                For iCol = 0 To properties.Length - 1
                    Dim property_Renamed As PropertyInfo = properties(iCol)
                    ' GetValue runs twice for a non-Nothing value, once for the test and once for
                    ' the store. A property whose getter gives different results on each call
                    ' could store a value other than the one tested.
                    If (property_Renamed.GetValue(bankItem, Nothing) Is Nothing) Then
                        dataRow_Renamed.Item(property_Renamed.Name) = DBNull.Value
                    Else
                        dataRow_Renamed.Item(property_Renamed.Name) = property_Renamed.GetValue(bankItem, Nothing)
                    End If
                Next
                dataTable_Renamed.Rows.Add(dataRow_Renamed)
                irow = (irow + 1)
            End While
            dataRow_Renamed = Nothing
            properties = Nothing
            Return dataTable_Renamed

        End Function

#End Region


    End Class

End Namespace
