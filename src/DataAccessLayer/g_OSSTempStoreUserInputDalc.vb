' Maps rows of the g_OSSTempStoreUserInput table to and from the model class of the same name,
' using an Enterprise Library Database and SQL text built on each call. Each operation has thin
' overloads that fill in defaults (no transaction, an empty connection string name, an identity of
' 0) and forward to one full method. The full method picks the database from the given name, or
' from ConfigManager.ConnectionStringName when the name is empty. Insert hands back the new
' identity, Update writes only the properties that hold a value, Delete removes rows by key or by
' a raw criteria string, and Retrieve reads rows through BuildList. No state is kept between
' calls, and a passed transaction's connection is left open for its owner.
Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Every working member is Shared, and the constructor keeps no state, so callers never need an
''' instance.
''' </summary>
Public Class g_OSSTempStoreUserInputDalc

    Public Sub New()
    End Sub

#Region "InsertMethods"
    ''' <summary>
    ''' These overloads forward to the four-argument Insert; the ones without a ByRef id pass a
    ''' literal 0, so the generated identity is thrown away.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput)

        Insert(g_osstempstoreuserinput, Nothing, String.Empty, 0)

    End Sub

    Public Overloads Shared Sub Insert(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal connectionStringName As String)

        Insert(g_osstempstoreuserinput, Nothing, connectionStringName, 0)

    End Sub

    ''' <summary>
    ''' UserInputId is ByRef here and is forwarded ByRef, so the caller's own variable receives the
    ''' identity the database generated.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByRef UserInputId As Integer)

        Insert(g_osstempstoreuserinput, Nothing, String.Empty, UserInputId)

    End Sub

    Public Overloads Shared Sub Insert(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal connectionStringName As String, ByRef UserInputId As Integer)

        Insert(g_osstempstoreuserinput, Nothing, connectionStringName, UserInputId)

    End Sub

    Public Overloads Shared Sub Insert(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal transaction As DbTransaction, ByRef UserInputId As Integer)

        Insert(g_osstempstoreuserinput, transaction, String.Empty, UserInputId)

    End Sub

    Public Overloads Shared Sub Insert(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Insert(g_osstempstoreuserinput, transaction, connectionStringName, 0)

    End Sub

    Public Overloads Shared Sub Insert(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal transaction As DbTransaction)

        Insert(g_osstempstoreuserinput, transaction, String.Empty, 0)

    End Sub

    ''' <summary>
    ''' UserInputId is left out of the column list; the database generates it and the value is
    ''' returned through UserInputId. Properties that are Nothing are stored as NULL. So is
    ''' DateTime.MinValue. Unlike Update, any other MinValue here is stored as is.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef UserInputId As Integer)
        Dim db As Database
        ' An empty or Nothing name falls back to the configured default connection string name;
        ' every full method in this class follows the same rule.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCmd As DbCommand
        Dim paramValue As Object
        Dim sqlCmd As System.Text.StringBuilder = New System.Text.StringBuilder

        sqlCmd.Append("insert into g_OSSTempStoreUserInput(")

        sqlCmd.Append("[ReportId], [ReportValue], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCmd.Append(") values( ")
        ' Each placeholder name built here must match the name used when its parameter is added
        ' below, since the provider binds parameters by name.
        sqlCmd.AppendFormat("{0}", db.BuildParameterName("ReportId"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("ReportValue"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCmd.Append(")")
        ' The trailing select scope_identity() makes the batch return the identity created by this
        ' insert in the current scope, which ExecuteScalar then reads; the function is SQL Server
        ' syntax.
        sqlCmd.Append(" select scope_identity()")
        dbCmd = db.GetSqlStringCommand(sqlCmd.ToString())

        ' A property with no value becomes DBNull, so the column is written as NULL instead of
        ' failing the parameter.
        If g_osstempstoreuserinput.ReportId Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = g_osstempstoreuserinput.ReportId
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("ReportId"), DbType.Int32, paramValue)
        
        If g_osstempstoreuserinput.ReportValue Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = g_osstempstoreuserinput.ReportValue
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("ReportValue"), DbType.Decimal, paramValue)
        
        If g_osstempstoreuserinput.CreatedBy Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = g_osstempstoreuserinput.CreatedBy
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
        
        ' OrElse short-circuits, so .Value is read only when CreatedOn actually holds a value.
        If g_osstempstoreuserinput.CreatedOn Is Nothing OrElse g_osstempstoreuserinput.CreatedOn.Value = DateTime.MinValue Then
            paramValue = DBNull.Value
        Else
            paramValue = g_osstempstoreuserinput.CreatedOn
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
        
        If g_osstempstoreuserinput.LastModifiedBy Is Nothing Then
            paramValue = DBNull.Value
        Else
            paramValue = g_osstempstoreuserinput.LastModifiedBy
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
        
        If g_osstempstoreuserinput.LastModifiedOn Is Nothing OrElse g_osstempstoreuserinput.LastModifiedOn.Value = DateTime.MinValue Then
            paramValue = DBNull.Value
        Else
            paramValue = g_osstempstoreuserinput.LastModifiedOn
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
        

        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns the first column of the first row, which is the numeric
                ' identity, and CInt narrows it to Integer; for example, a returned 42D becomes
                ' 42.
                UserInputId = CInt(db.ExecuteScalar(dbCmd))
            Else
                UserInputId = CInt(db.ExecuteScalar(dbCmd, transaction))
            End If

        Catch ex As Exception
             Throw ex
        Finally
            ' With a transaction, the connection belongs to the caller and must stay open for
            ' later commands, so it is closed here only when no transaction was passed.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Sub
#End Region

#Region "UpdateMethods"

    ''' <summary>
    ''' These overloads forward to the four-argument Update, passing Nothing criteria to match by
    ''' UserInputId and an empty name to use the default connection.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput) As Integer

        Dim rowsAffected As Integer = Update(g_osstempstoreuserinput, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Overloads Shared Function Update(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal transaction As DbTransaction) As Integer

        Dim rowsAffected As Integer = Update(g_osstempstoreuserinput, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function

    Public Overloads Shared Function Update(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim rowsAffected As Integer = Update(g_osstempstoreuserinput, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function

    Public Overloads Shared Function Update(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal criteria As String) As Integer

        Dim rowsAffected As Integer = Update(g_osstempstoreuserinput, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Overloads Shared Function Update(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim rowsAffected As Integer = Update(g_osstempstoreuserinput, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function

    Public Overloads Shared Function Update(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Dim rowsAffected As Integer = Update(g_osstempstoreuserinput, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' Builds the SET list only from properties that hold a value, so a property left as Nothing
    ''' keeps its column unchanged, and a caller writes NULL by setting the type's MinValue. Returns
    ''' the rows affected, or 0 without any database call when no property has a value.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCmd As DbCommand

        Dim sqlCmd As System.Text.StringBuilder = New System.Text.StringBuilder

        ' A comma goes before every assignment except the first, because the builder is empty
        ' until the first one is added; with only ReportId and CreatedOn set, the text becomes
        ' ReportId = p, CreatedOn = p, where p is each built parameter name.
        If g_osstempstoreuserinput.ReportId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("ReportId = {0}", db.BuildParameterName("ReportId"))
        End If
        
        If g_osstempstoreuserinput.ReportValue IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("ReportValue = {0}", db.BuildParameterName("ReportValue"))
        End If
        
        If g_osstempstoreuserinput.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        
        If g_osstempstoreuserinput.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        
        If g_osstempstoreuserinput.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        
        If g_osstempstoreuserinput.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        
        
        ' If every property was Nothing, there is nothing to set, so 0 rows are reported and the
        ' database is never contacted.
        If String.IsNullOrEmpty(sqlCmd.ToString()) Then
            Return 0
        End If

        ' With empty criteria, the row is matched by the object's UserInputId, bound below;
        ' otherwise the criteria text is appended unchanged as the WHERE clause and UserInputId is
        ' ignored.
        If String.IsNullOrEmpty(criteria) Then
            sqlCmd.AppendFormat("  where  UserInputId = {0}", db.BuildParameterName("UserInputId"))

        Else
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If
        ' The statement head is inserted at position 0 only at the end, because the SET list had
        ' to be built first to learn whether it was empty.
        sqlCmd.Insert(0, "update g_OSSTempStoreUserInput set ")

        dbCmd = db.GetSqlStringCommand(sqlCmd.ToString())

        ' Each parameter is added under the same IsNot Nothing test as its SET clause, so every
        ' placeholder in the text gets exactly one parameter.
        If g_osstempstoreuserinput.ReportId IsNot Nothing Then
			 ' Int32.MinValue serves as the marker for NULL: ReportId = -2147483648 writes NULL to
			 ' the column, while Nothing leaves the column untouched.
			 If g_osstempstoreuserinput.ReportId.Value = Int32.MinValue Then
            db.AddInParameter(dbCmd, db.BuildParameterName("ReportId"), DbType.Int32, DBNull.Value)
                   Else
            db.AddInParameter(dbCmd, db.BuildParameterName("ReportId"), DbType.Int32, g_osstempstoreuserinput.ReportId)
           End If
        End If

        If g_osstempstoreuserinput.ReportValue IsNot Nothing Then
			 ' Decimal.MinValue plays the same NULL-marker role for the decimal column.
			 If g_osstempstoreuserinput.ReportValue.Value = Decimal.MinValue Then
            db.AddInParameter(dbCmd, db.BuildParameterName("ReportValue"), DbType.Decimal, DBNull.Value)
                   Else
            db.AddInParameter(dbCmd, db.BuildParameterName("ReportValue"), DbType.Decimal, g_osstempstoreuserinput.ReportValue)
           End If
        End If

        If g_osstempstoreuserinput.CreatedBy IsNot Nothing Then
			 If g_osstempstoreuserinput.CreatedBy.Value = Int32.MinValue Then
            db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                   Else
            db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_osstempstoreuserinput.CreatedBy)
           End If
        End If

        If g_osstempstoreuserinput.CreatedOn IsNot Nothing Then
			 ' Date.MinValue is the NULL marker for date columns, the same value Insert turns into
			 ' NULL.
			 If g_osstempstoreuserinput.CreatedOn.Value = Date.MinValue Then
            db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                   Else
            db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_osstempstoreuserinput.CreatedOn)
           End If
        End If

        If g_osstempstoreuserinput.LastModifiedBy IsNot Nothing Then
			 If g_osstempstoreuserinput.LastModifiedBy.Value = Int32.MinValue Then
            db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                   Else
            db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_osstempstoreuserinput.LastModifiedBy)
           End If
        End If

        If g_osstempstoreuserinput.LastModifiedOn IsNot Nothing Then
			 If g_osstempstoreuserinput.LastModifiedOn.Value = Date.MinValue Then
            db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                   Else
            db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_osstempstoreuserinput.LastModifiedOn)
           End If
        End If

        ' The key parameter is added only in key mode, matching the WHERE text above, which holds
        ' this placeholder only when criteria is empty.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCmd, db.BuildParameterName("UserInputId"), DbType.Int32, g_osstempstoreuserinput.UserInputId)
        End If

        Dim rowsAffected As Integer = 0
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed; 0 means no row matched the
                ' key or the criteria.
                rowsAffected = db.ExecuteNonQuery(dbCmd)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCmd, transaction)
            End If

        Catch ex As Exception
             Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try
        Return rowsAffected


    End Function

#End Region

#Region "DeleteMethods"

    ''' <summary>
    ''' Object overloads delete the row whose UserInputId equals the object's own key.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput) As Integer

        Dim rowsAffected As Integer = Delete(g_osstempstoreuserinput, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Overloads Shared Function Delete(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal transaction As DbTransaction) As Integer

        Dim rowsAffected As Integer = Delete(g_osstempstoreuserinput, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function

    Public Overloads Shared Function Delete(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim rowsAffected As Integer = Delete(g_osstempstoreuserinput, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' The object is passed as Nothing here; the full Delete reads it only when criteria is empty,
    ''' so these criteria-only overloads need non-empty criteria.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function

    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' Deletes by key when criteria is empty, or by the raw WHERE text otherwise, and returns the
    ''' number of rows removed.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal g_osstempstoreuserinput As g_OSSTempStoreUserInput, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCmd As DbCommand

        Dim sqlCmd As System.Text.StringBuilder = New System.Text.StringBuilder
        sqlCmd.AppendFormat("delete from g_OSSTempStoreUserInput")
        If String.IsNullOrEmpty(criteria) Then
            sqlCmd.AppendFormat(" where UserInputId =  {0}", db.BuildParameterName("UserInputId"))
        Else
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If
        dbCmd = db.GetSqlStringCommand(sqlCmd.ToString())

        If String.IsNullOrEmpty(criteria) Then
            ' The object's key is bound only in key mode, matching the single placeholder in the
            ' WHERE text.
            db.AddInParameter(dbCmd, db.BuildParameterName("UserInputId"), DbType.Int32, g_osstempstoreuserinput.UserInputId)
        End If

        Dim rowsAffected As Integer = 0
        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCmd)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCmd, transaction)
            End If

        Catch ex As Exception
             Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try
        Return rowsAffected
    End Function

#End Region

#Region "SelectMethods"
    ''' <summary>
    ''' Returns every row when criteria is empty; otherwise the criteria text becomes the WHERE
    ''' clause. The result is an empty list when nothing matches, and the reader is closed in
    ''' Finally whether BuildList succeeds or throws.
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_OSSTempStoreUserInput)
        Dim sql As String = "select * from g_OSSTempStoreUserInput"
        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " + criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
             Throw ex
        Finally
            ' The reader is Nothing if ExecuteReader threw, so it is closed only when it was
            ' actually opened and is still open.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    Public Overloads Shared Function Retrieve() As List(Of g_OSSTempStoreUserInput)
        Dim g_osstempstoreuserinputList As List(Of g_OSSTempStoreUserInput) = Retrieve(String.Empty, String.Empty)
        Return g_osstempstoreuserinputList
    End Function

    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of g_OSSTempStoreUserInput)
        Dim g_osstempstoreuserinputList As List(Of g_OSSTempStoreUserInput) = Retrieve(criteria, String.Empty)
        Return g_osstempstoreuserinputList
    End Function

    ''' <summary>
    ''' Builds an equality criteria on the key and returns the first match, or Nothing when no row
    ''' matches; for example, userinputid 7 gives the criteria UserInputId = 7.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal userinputid As Integer, ByVal connectionStringName As String) As g_OSSTempStoreUserInput
        Dim criteria as String = String.Format("UserInputId = {0}", userinputid, connectionStringName)
        Dim g_osstempstoreuserinputList As List(Of g_OSSTempStoreUserInput) = Retrieve(criteria, connectionStringName)
        If g_osstempstoreuserinputList.Count = 0 Then
            Return Nothing
        Else
            Return g_osstempstoreuserinputList(0)
        End If
    End Function

    Public Overloads Shared Function RetrieveByKey(ByVal userinputid As Integer) As g_OSSTempStoreUserInput
        Dim g_osstempstoreuserinput As g_OSSTempStoreUserInput = RetrieveByKey( userinputid, String.Empty)
        Return g_osstempstoreuserinput
    End Function


    ''' <summary>
    ''' Reads every row from the reader's current position to the end, looking columns up by name,
    ''' so the query must return all seven columns read here. A DBNull column leaves its property as
    ''' Nothing, the same as in a fresh object.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_OSSTempStoreUserInput)
        Dim g_osstempstoreuserinputList As List(Of g_OSSTempStoreUserInput) = New List(Of g_OSSTempStoreUserInput)
        Dim g_osstempstoreuserinput As g_OSSTempStoreUserInput
        ' A new object is created for each row so that list entries never share state.
        While dataReader.Read()
            g_osstempstoreuserinput = New g_OSSTempStoreUserInput()
            
            If Not IsDBNull(dataReader("UserInputId")) Then 
				g_osstempstoreuserinput.UserInputId = CInt(dataReader("UserInputId"))
			End If
            
            If Not IsDBNull(dataReader("ReportId")) Then 
				g_osstempstoreuserinput.ReportId = CInt(dataReader("ReportId"))
			End If
            
            If Not IsDBNull(dataReader("ReportValue")) Then 
				g_osstempstoreuserinput.ReportValue = CDec(dataReader("ReportValue"))
			End If
            
            If Not IsDBNull(dataReader("CreatedBy")) Then 
				g_osstempstoreuserinput.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
            
            If Not IsDBNull(dataReader("CreatedOn")) Then 
				g_osstempstoreuserinput.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
            
            If Not IsDBNull(dataReader("LastModifiedBy")) Then 
				g_osstempstoreuserinput.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If
            
            If Not IsDBNull(dataReader("LastModifiedOn")) Then 
				g_osstempstoreuserinput.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If
            
            g_osstempstoreuserinputList.Add(g_osstempstoreuserinput)
        End While

        Return g_osstempstoreuserinputList
    End Function

#End Region

#Region "CustomMethods"

    ''' <summary>
    ''' Copies DataTable rows into model objects by reflection, reading each public property of the
    ''' model from the column of the same name. The table therefore needs a column for every
    ''' property, and each cell's type must be assignable to its property. An empty table returns
    ''' Nothing, not an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_OSSTempStoreUserInput)

        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If

        Dim g_osstempstoreuserinputList As List(Of g_OSSTempStoreUserInput)
        g_osstempstoreuserinputList = New List(Of g_OSSTempStoreUserInput)
        Dim gLog As g_OSSTempStoreUserInput = New g_OSSTempStoreUserInput()
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim aPropertyInfoArray() As System.Reflection.PropertyInfo = gLog.[GetType]().GetProperties()
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            gLog = New g_OSSTempStoreUserInput()
            For Each pi As System.Reflection.PropertyInfo In aPropertyInfoArray

                ' DBNull becomes Nothing, so the nullable property ends up with no value.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(gLog, Nothing, Nothing)
                Else
                    pi.SetValue(gLog, dr(pi.Name), Nothing)
                End If

            Next
            g_osstempstoreuserinputList.Add(gLog)
        Next
        gLog = Nothing
        aPropertyInfoArray = Nothing
        Return g_osstempstoreuserinputList
    End Function

    ''' <summary>
    ''' The reverse of ToListOfObjects: builds one column per model property and one row per object.
    ''' An empty list returns Nothing, and the list itself must not be Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal g_osstempstoreuserinputList As List(Of g_OSSTempStoreUserInput)) As DataTable

        If (g_osstempstoreuserinputList.Count = 0) Then
            Return Nothing
        End If

        Dim aPropertyInfoArray() As System.Reflection.PropertyInfo = g_osstempstoreuserinputList(0).[GetType]().GetProperties()

        Dim dataTable As DataTable = New DataTable()

        Dim i As Integer = 0
        Do While i < aPropertyInfoArray.Length
            Dim pi As System.Reflection.PropertyInfo = aPropertyInfoArray(i)
            If pi.PropertyType.IsGenericType Then
                ' A DataColumn cannot take Nullable(Of T), so the underlying type name is cut from
                ' the text between the brackets; System.Nullable`1[System.Int32] yields
                ' System.Int32. That name is then loaded with throwOnError False and ignoreCase
                ' True.
                dataTable.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            i += 1
        Loop

        Dim dataRow As DataRow
        i = 0
        Do While i < g_osstempstoreuserinputList.Count
            Dim g_osstempstoreuserinput As g_OSSTempStoreUserInput = g_osstempstoreuserinputList(i)
            dataRow = dataTable.NewRow()
            For Each pi As System.Reflection.PropertyInfo In aPropertyInfoArray
                ' A property with no value becomes DBNull, the DataTable's representation of null.
                If pi.GetValue(g_osstempstoreuserinput, Nothing) Is Nothing Then
                    dataRow(pi.Name) = DBNull.Value
                Else
                    dataRow(pi.Name) = pi.GetValue(g_osstempstoreuserinput, Nothing)
                End If
            Next
            dataTable.Rows.Add(dataRow)
            i += 1
        Loop

        dataRow = Nothing
        aPropertyInfoArray = Nothing
        Return dataTable
    End Function

#End Region

End Class
End Namespace
