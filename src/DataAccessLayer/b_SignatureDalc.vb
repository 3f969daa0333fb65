Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Collections.ObjectModel

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Static data-access helper for the b_Signature table. Every public method creates its Database
''' from a connection string name, falling back to ConfigManager.ConnectionStringName when the name
''' is empty. It then builds SQL text with named parameters and runs it either on its own connection
''' or on a caller's DbTransaction. The nullable properties of the b_Signature model decide which
''' values become NULL and, for Update, which columns are written at all.
''' </summary>
Public Class b_SignatureDalc

    #Region "Insert Method"

    ''' <summary>
    '''This method inserts a record into the b_Signature.
    ''' </summary>
    Public Shared Sub Insert( ByVal b_signature As b_Signature  )
        ' The identity produced by the insert lands in this local and is discarded; callers who
        ' need the new key use an overload with a ByRef SignatureId.
        Dim SignatureId As Integer = 0
        Insert(b_signature, Nothing, String.Empty, SignatureId)
    End Sub

    ''' <summary>
    '''This method inserts a record into the b_Signature using a transaction.
    ''' </summary>
    Public Shared Sub Insert( ByVal b_signature As b_Signature , ByVal transaction As DbTransaction )
        Dim SignatureId As Integer = 0
        Insert(b_signature, transaction, String.Empty, SignatureId)
    End Sub

    ''' <summary>
    '''This method inserts a record into the b_Signature with the given connectionstringName.
    ''' </summary>
    Public Shared Sub Insert( ByVal b_signature As b_Signature , ByVal connectionStringName As String )
        Dim SignatureId As Integer = 0
        Insert(b_signature, Nothing, connectionStringName, SignatureId)
    End Sub

    ''' <summary>
    '''This method inserts a record into the b_Signature using a transaction.
    ''' </summary>
    Public Shared Sub Insert( ByVal b_signature As b_Signature , ByVal transaction As DbTransaction , ByVal connectionStringName As String )
        Dim SignatureId As Integer = 0
        Insert(b_signature, transaction, connectionStringName, SignatureId)
    End Sub

    ''' <summary>
    '''This method inserts a record into the b_Signature and Returns Identity.
    ''' </summary>
    Public Shared Sub Insert( ByVal b_signature As b_Signature  , ByRef SignatureId As Integer)
        ' Passing String.Empty as the connection name makes the core overload use the configured
        ' default connection.
        Insert(b_signature, Nothing, String.Empty, SignatureId)
    End Sub

    ''' <summary>
    '''This method inserts a record into the b_Signature and Returns Identity with the given connectionstringName.
    ''' </summary>
    Public Shared Sub Insert( ByVal b_signature As b_Signature  , ByVal connectionStringName As String , ByRef SignatureId As Integer)
        Insert(b_signature, Nothing, connectionStringName, SignatureId)
    End Sub

    ''' <summary>
    '''This method inserts a record into the b_Signature and Returns Identity using a transaction.
    ''' </summary>
    Public Shared Sub Insert( ByVal b_signature As b_Signature  , ByVal transaction As DbTransaction  , ByRef SignatureId As Integer)
        Insert(b_signature, transaction, String.Empty, SignatureId)
    End Sub

    ''' <summary>
    '''This method inserts a record into the b_Signature using a transaction with the given connectionstringName.
    ''' </summary>
    Public Shared Sub Insert( ByVal b_signature As b_Signature , ByVal transaction As DbTransaction , ByVal connectionStringName As String , ByRef SignatureId As Integer)
        ' Core insert that every other Insert overload delegates to; an empty or Nothing
        ' connectionStringName selects the default name from ConfigManager.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim txtSQLQuery As New StringBuilder
        Dim objfield As Object

        txtSQLQuery.Append("insert into b_Signature(")

        ' SignatureId is not in the column list, so the database generates it and the trailing
        ' scope_identity() query reads it back.
        txtSQLQuery.Append("[AccountId], [Signature], [isActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [PassedBy]")
        txtSQLQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so the same name must be used
        ' here and in the matching AddInParameter call below, or the placeholder will not bind.
        txtSQLQuery.AppendFormat("{0}", db.BuildParameterName("AccountId"))
        txtSQLQuery.AppendFormat(", {0}", db.BuildParameterName("Signature"))
        txtSQLQuery.AppendFormat(", {0}", db.BuildParameterName("isActive"))
        txtSQLQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        txtSQLQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        txtSQLQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        txtSQLQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        txtSQLQuery.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
        txtSQLQuery.Append(")")

        ' Both statements run in one batch; the insert yields no result set, so ExecuteScalar
        ' receives the identity generated in this scope as the first column of the first row.
        txtSQLQuery.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(txtSQLQuery.ToString())
        ' Each unset nullable property is sent as DBNull.Value, so the column gets NULL rather
        ' than a type default such as 0 or False.
        If (b_signature.AccountId.HasValue) Then
            objfield = b_signature.AccountId
        Else
            objfield = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, objfield)
        If Not (b_signature.Signature Is Nothing) Then
            objfield = b_signature.Signature
        Else
            objfield = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Signature"), DbType.Binary, objfield)
        If (b_signature.isActive.HasValue) Then
            objfield = b_signature.isActive
        Else
            objfield = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("isActive"), DbType.Boolean, objfield)
        If (b_signature.CreatedBy.HasValue) Then
            objfield = b_signature.CreatedBy
        Else
            objfield = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objfield)
        ' DateTime.MinValue is treated like an unset date and stored as NULL; for example, a
        ' CreatedOn set to New DateTime() becomes NULL, not year 1.
        If (b_signature.CreatedOn.HasValue AndAlso b_signature.CreatedOn.Value <> DateTime.MinValue) Then
            objfield = b_signature.CreatedOn
        Else
            objfield = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objfield)
        If (b_signature.LastModifiedBy.HasValue) Then
            objfield = b_signature.LastModifiedBy
        Else
            objfield = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objfield)
        If (b_signature.LastModifiedOn.HasValue AndAlso b_signature.LastModifiedOn.Value <> DateTime.MinValue) Then
            objfield = b_signature.LastModifiedOn
        Else
            objfield = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objfield)
        If (b_signature.PassedBy.HasValue) Then
            objfield = b_signature.PassedBy
        Else
            objfield = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, objfield)
        Try
            ' Without a transaction the Database opens and uses its own connection; with one, the
            ' command runs on the transaction's connection, which the caller must commit or roll
            ' back.
            If transaction Is Nothing Then
                ' ExecuteScalar returns Object; assigning it to the Integer SignatureId relies on
                ' VB's implicit narrowing conversion of the returned numeric value.
                SignatureId = db.ExecuteScalar(dbCommand)
            Else
                SignatureId = db.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw (ex)
        Finally
            ' CLOSE CONNECTION IF IT IS NOT UNDER TRANSACTION
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

    #End region

    #Region "Update Method"

    ''' <summary>
    '''This method updates a record in the b_Signature.
    ''' </summary>
    Public Shared Function Update( ByVal b_signature As b_Signature ) As Integer
        ' Nothing criteria and an empty connection name mean: match the row by
        ' b_signature.SignatureId on the default connection.
        Return Update(b_signature, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    '''This method updates a record in the b_Signature with the given transaction.
    ''' </summary>
    Public Shared Function Update( ByVal b_signature As b_Signature , ByVal transaction As DbTransaction ) As Integer
        Return Update(b_signature, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    '''This method updates a record in the b_Signature with the given connectionstringName.
    ''' </summary>
    Public Shared Function Update( ByVal b_signature As b_Signature , ByVal transaction As DbTransaction , ByVal connectionStringName As String) As Integer
        Return Update(b_signature, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    '''This method updates a record in the b_Signature.
    ''' </summary>
    Public Shared Function Update( ByVal b_signature As b_Signature , ByVal criteria As String ) As Integer
        Return Update(b_signature, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    '''This method updates a record in the b_Signature with the given connection string name
    ''' </summary>
    Public Shared Function Update( ByVal b_signature As b_Signature , ByVal criteria As String , ByVal connectionStringName As String) As Integer
        Return Update(b_signature, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    '''This method updates a record in the b_Signature with the given  critera.
    ''' </summary>
    Public Shared Function Update( ByVal b_signature As b_Signature , ByVal criteria As String , ByVal transaction As DbTransaction ) As Integer
        Return Update(b_signature, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    '''This method updates a record in the b_Signature with the given connectionstringName and a transaction.
    ''' </summary>
    Public Shared Function Update( ByVal b_signature As b_Signature , ByVal criteria As String , ByVal transaction As DbTransaction , ByVal connectionStringName As String) As Integer
        ' Core update: only properties that have a value appear in the SET clause, so a property
        ' left as Nothing leaves its column untouched. Returns the number of rows affected, or 0
        ' without contacting the database when nothing is set.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim txtSQLQuery As New StringBuilder

        If (b_signature.AccountId.HasValue) Then
            ' The builder stays empty until the first assignment is appended, so its emptiness
            ' decides whether a comma separator is needed; this is why the "update ... set" prefix
            ' is inserted only at the end.
            If Not String.IsNullOrEmpty(txtSQLQuery.ToString()) Then
                txtSQLQuery.Append(", ")
            End If
            txtSQLQuery.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If (Not b_signature.Signature Is Nothing) Then
            If Not String.IsNullOrEmpty(txtSQLQuery.ToString()) Then
                txtSQLQuery.Append(", ")
            End If
            txtSQLQuery.AppendFormat("Signature = {0}", db.BuildParameterName("Signature"))
        End If
        If (b_signature.isActive.HasValue) Then
            If Not String.IsNullOrEmpty(txtSQLQuery.ToString()) Then
                txtSQLQuery.Append(", ")
            End If
            txtSQLQuery.AppendFormat("isActive = {0}", db.BuildParameterName("isActive"))
        End If
        If (b_signature.CreatedBy.HasValue) Then
            If Not String.IsNullOrEmpty(txtSQLQuery.ToString()) Then
                txtSQLQuery.Append(", ")
            End If
            txtSQLQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        ' Unlike Insert, this test looks only at HasValue; a MinValue date still enters the SET
        ' clause and is turned into NULL when its parameter is bound below.
        If (b_signature.CreatedOn.HasValue) Then
            If Not String.IsNullOrEmpty(txtSQLQuery.ToString()) Then
                txtSQLQuery.Append(", ")
            End If
            txtSQLQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (b_signature.LastModifiedBy.HasValue) Then
            If Not String.IsNullOrEmpty(txtSQLQuery.ToString()) Then
                txtSQLQuery.Append(", ")
            End If
            txtSQLQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If (b_signature.LastModifiedOn.HasValue) Then
            If Not String.IsNullOrEmpty(txtSQLQuery.ToString()) Then
                txtSQLQuery.Append(", ")
            End If
            txtSQLQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If (b_signature.PassedBy.HasValue) Then
            If Not String.IsNullOrEmpty(txtSQLQuery.ToString()) Then
                txtSQLQuery.Append(", ")
            End If
            txtSQLQuery.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
        End If

        ' SignatureId never enters the SET clause, so an object whose only set property is
        ' SignatureId returns 0 here; one with only isActive = False yields a single "isActive ="
        ' assignment.
        If txtSQLQuery.Length = 0 Then
            Return 0
        End If

        ' Empty criteria targets the row whose SignatureId matches the object. Otherwise criteria
        ' is appended verbatim as SQL text after "where", with no parameters bound for it, and the
        ' update applies to every row it matches.
        If String.IsNullOrEmpty(criteria) Then
            txtSQLQuery.AppendFormat("  where  SignatureId = {0}", db.BuildParameterName("SignatureId"))
        Else
            txtSQLQuery.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix goes in at position 0 only after the emptiness checks above have finished.
        txtSQLQuery.Insert(0, "update b_Signature set ")
        dbCommand = db.GetSqlStringCommand(txtSQLQuery.ToString())
        ' Parameters are added under the same conditions as the SET fragments, so every
        ' placeholder in the text has exactly one bound value.
        If (b_signature.AccountId.HasValue) Then
			' Integer.MinValue is the sentinel for "set this column to NULL": AccountId =
			' Integer.MinValue writes NULL, while AccountId = Nothing skips the column.
			If b_signature.AccountId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, b_signature.AccountId)
			End If
        End If
        ' Signature and isActive have no sentinel, so this method can write a new value to them
        ' but cannot set them to NULL.
        If Not (b_signature.Signature Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Signature"), DbType.Binary, b_signature.Signature)
        End If
        If (b_signature.isActive.HasValue) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("isActive"), DbType.Boolean, b_signature.isActive)
        End If
        If (b_signature.CreatedBy.HasValue) Then
			If b_signature.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_signature.CreatedBy)
			End If
        End If
        If (b_signature.CreatedOn.HasValue) Then
			' Date.MinValue acts as the NULL sentinel for the date columns, matching how Insert
			' stores unset dates.
			If b_signature.CreatedOn.Value = Date.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_signature.CreatedOn)
			End If
        End If
        If (b_signature.LastModifiedBy.HasValue) Then
			If b_signature.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_signature.LastModifiedBy)
			End If
        End If
        If (b_signature.LastModifiedOn.HasValue) Then
			If b_signature.LastModifiedOn.Value = Date.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_signature.LastModifiedOn)
			End If
        End If
        If (b_signature.PassedBy.HasValue) Then
			If b_signature.PassedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, b_signature.PassedBy)
			End If
        End If
        ' The key parameter is bound only when the WHERE clause built above refers to it.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SignatureId"), DbType.Int32, b_signature.SignatureId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw (ex)
        Finally

            ' CLOSE CONNECTION IF IT IS NOT UNDER TRANSACTION
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    #End region

    #Region "Delete Methods"

    ''' <summary>
    '''This method deletes a record from the b_Signature.
    ''' </summary>
    Public Shared Function Delete( ByVal b_signature As b_Signature ) As Integer
        ' Deletes the single row whose SignatureId matches the object's.
        Return Delete(b_signature, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    '''This method deletes a record from the b_Signature with the given transaction.
    ''' </summary>
    Public Shared Function Delete( ByVal b_signature As b_Signature , ByVal transaction As DbTransaction) As Integer
        Return Delete(b_signature, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    '''This method deletes a record from the b_Signature with the given connectionstringname and a transaction.
    ''' </summary>
    Public Shared Function Delete( ByVal b_signature As b_Signature , ByVal transaction As DbTransaction , ByVal connectionStringName As String) As Integer
        Return Delete(b_signature, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    '''This method deletes a record from the b_Signature with the given criteria.
    ''' </summary>
    Public Shared Function Delete( ByVal criteria As String) As Integer
        ' These criteria-only overloads pass no object, so the criteria must be non-empty; with an
        ' empty string the core method would read SignatureId from Nothing.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    '''This method deletes a record from the b_Signature with the given criteria.
    ''' </summary>
    Public Shared Function Delete( ByVal criteria As String , ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    '''This method deletes a record from the b_Signature with the given transaction
    ''' </summary>
    Public Shared Function Delete( ByVal criteria As String , ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    '''This method deletes records from the b_Signature with the given criteria and transaction.
    ''' </summary>
    Public Shared Function Delete( ByVal b_signature As b_Signature , ByVal criteria As String , ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Core delete: empty criteria deletes by the object's SignatureId; otherwise criteria is
        ' appended after "where" as raw SQL text and every matching row is removed. Returns the
        ' affected row count.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim intResult As Integer
        Dim txtSQLQuery As New StringBuilder
        txtSQLQuery.AppendFormat("delete from b_Signature")
        If String.IsNullOrEmpty(criteria) Then
            txtSQLQuery.AppendFormat(" where SignatureId =  {0}", db.BuildParameterName("SignatureId"))
        Else
            txtSQLQuery.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(txtSQLQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SignatureId"), DbType.Int32 , b_signature.SignatureId)
        End If

        Try
            If (transaction Is Nothing) Then
                intResult = db.ExecuteNonQuery(dbCommand)
            Else
                intResult = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw (ex)
        Finally
            ' CLOSE CONNECTION IF IT IS NOT UNDER TRANSACTION
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return intResult
    End Function

    #End region

    #Region "Retrieve Methods"

    ''' <summary>
    '''This method retrieves records from the b_Signature with the given criteria as a generic collection of b_Signature objects.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String , ByVal connectionStringName As String) As List(Of b_Signature)
        ' Core query: criteria is appended after "where" as SQL text, or omitted to read the whole
        ' table. The result is a list that is empty when no row matches.
        Dim db As Database
        Dim dr As DbDataReader
        Dim sqlQuery As String = "select * from b_Signature"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery = sqlQuery & " where " & criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        dr = Nothing
        Try
            dr = db.ExecuteReader(CommandType.Text, sqlQuery)
            ' The Finally block runs after BuildList has read every row, so the reader stays open
            ' while the list is built and is closed afterwards even if mapping throws.
            Return BuildList(dr)
        Catch ex As Exception
            Throw (ex)
        Finally
            ' CLOSE DATAREADER  
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then
                dr.Close()
            End If
        End Try

    End Function

    ''' <summary>
    '''This method retrieves records from the b_Signature as a generic collection of b_Signature objects.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_Signature)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    '''This method retrieves records from the b_Signature with the given criteria as a generic collection of b_Signature objects.
    ''' </summary>
    Public Shared Function Retrieve( ByVal criteria As String) As List(Of b_Signature)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    '''This method retrieves a record from the b_Signature.
    ''' </summary>
    Public Shared Function RetrieveByKey( ByVal signatureid As Integer , ByVal connectionStringName As String) As b_Signature
        ' The key is an Integer formatted into the criteria, so the text holds only digits and an
        ' optional minus sign. If several rows match, only the first is returned; if none match,
        ' the result is Nothing.
        Dim b_signatures As List(Of b_Signature) = Retrieve(String.Format("SignatureId = {0}", signatureid), connectionStringName)
        If b_signatures.Count = 0 Then
            Return Nothing
        End If

        Return b_signatures(0)
    End Function

    ''' <summary>
    '''This method method retrieves the record from the b_Signature.
    ''' </summary>
    Public Shared Function RetrieveByKey( ByVal signatureid As Integer ) As b_Signature
        Return RetrieveByKey(signatureid, String.Empty)
    End Function

    #End region

    #Region "Private Methods"

    ' Builds collection of b_Signature from the datareader provided.
    Private Shared Function BuildList( ByVal dataReader As DbDataReader) As List(Of b_Signature)
        ' Maps each row by column name, so the reader must expose all nine named columns, which
        ' "select *" supplies.
        Dim results As New List(Of b_Signature)()
        Do While dataReader.Read()
          Dim instance As New b_Signature()
            ' A NULL column leaves the property at Nothing, so the object mirrors NULLs as unset
            ' values.
            If Not IsDBNull(dataReader("SignatureId")) Then _
			instance.SignatureId = CType(dataReader("SignatureId"), Integer)
            If Not IsDBNull(dataReader("AccountId")) Then _
			instance.AccountId = CType(dataReader("AccountId"), Integer)
            If Not IsDBNull(dataReader("Signature")) Then _
			instance.Signature = DirectCast(dataReader("Signature"), Byte())
            If Not IsDBNull(dataReader("isActive")) Then _
			instance.isActive = CType(dataReader("isActive"), Boolean)
            If Not IsDBNull(dataReader("CreatedBy")) Then _
			instance.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then _
			instance.CreatedOn = CType(dataReader("CreatedOn"), Date)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then _
			instance.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then _
			instance.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            If Not IsDBNull(dataReader("PassedBy")) Then _
			instance.PassedBy = CType(dataReader("PassedBy"), Integer)
          results.Add(instance)
        Loop
        Return results
    End Function

    ''' <summary>
    ''' build a  b_Signature Collection by a given DataTable
    ''' </summary>
    ''' <param name="dt">DataTable from which b_Signature Collection is to be builded</param>
    ''' <returns>b_Signature Collection</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Signature)
        ' An empty table gives Nothing rather than an empty list, so callers must test for
        ' Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim instanceList As New List(Of b_Signature)()
        Dim b_signature As New b_Signature
        ' Every public property is read through reflection, so each property name must exist as a
        ' column in dt; otherwise the row lookup throws.
        Dim props = b_signature.GetType.GetProperties()

        Dim i As Integer = 0
        Dim dr As DataRow
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' A fresh object is created per row; the instance made before the loop serves only to
            ' fetch the property list.
            b_signature = New b_Signature
            For Each p As Reflection.PropertyInfo In props
                If dr(p.Name) Is DBNull.Value Then
                    p.SetValue(b_signature, Nothing, Nothing)
                Else
                    ' The raw cell value is assigned as is, so each column's type must be
                    ' assignable to the property's type, for example an Int32 column to an
                    ' Integer? property.
                    p.SetValue(b_signature, dr(p.Name), Nothing)
                End If

            Next
            instanceList.Add(b_signature)
        Next
        b_signature = Nothing
        props = Nothing
        Return instanceList
    End Function


    ''' <summary>
    ''' Make a DataTable with a column for each property of b_Signature and a row for each object
    ''' </summary>
    ''' <param name="b_signatureList"> List of b_Signature objects</param>
    Public Shared Function ToDataTable(ByVal b_signatureList As List(Of b_Signature)) As DataTable
        ' An empty list returns Nothing instead of an empty table. The first element supplies the
        ' property list, so it must not be Nothing.
        If b_signatureList.Count = 0 Then
            Return Nothing
        End If
        Dim props = b_signatureList(0).GetType.GetProperties()
        Dim dt As New DataTable
        Dim i As Integer = 0
        For Each p As Reflection.PropertyInfo In props
            ' DataTable columns do not accept Nullable(Of T), so the inner type is recovered from
            ' the type name. "System.Nullable`1[System.Int32]" is cut at "[" to "[System.Int32]",
            ' and the brackets are removed to leave "System.Int32". Type.GetType then resolves it
            ' with case ignored and without throwing on failure.
            If p.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(p.Name, System.Type.GetType(p.PropertyType.ToString.Substring(p.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic properties, such as the Byte() Signature, keep their own type.
                dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
            End If

            i = i + 1
        Next
        i = 0
        Dim dr As DataRow
        Dim bo As b_Signature
        Do While i < b_signatureList.Count
            bo = b_signatureList(i)
            dr = dt.NewRow()
            For Each p As Reflection.PropertyInfo In props
                ' A property that is Nothing becomes DBNull.Value, the DataTable form of a missing
                ' value; ToListOfObjects turns it back into Nothing.
                If p.GetValue(bo, Nothing) Is Nothing Then
                    dr(p.Name) = DBNull.Value
                Else
                    dr(p.Name) = p.GetValue(bo, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            i = i + 1
        Loop
        props = Nothing
        dr = Nothing
        Return dt
    End Function

    #end Region

End Class
End Namespace
