#Region "Namespace"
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
''' Shared data-access methods for the x_EDLLoanDetail table: each public overload fills in defaults
''' and hands off to one full method per operation, which opens a Database for the named connection
''' string, or for the configured default when the name is empty, builds a SQL text command with
''' provider-specific parameter names, and runs it inside the caller's transaction when one is
''' given.
''' </summary>
Public Class x_EDLLoanDetailDalc

#Region "Insert Method"

    ''' <summary>
    ''' Adds a row using the default connection and no transaction; the generated key is written
    ''' into a local variable and then discarded, so callers that need the new id must use an
    ''' overload with a ByRef id.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_edlloandetail As x_EDLLoanDetail)
        Dim EDLLoanDetailId As Integer = 0
        Insert(x_edlloandetail, Nothing, String.Empty, EDLLoanDetailId)
    End Sub

    Public Shared Sub Insert(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal connectionStringName As String)
        Dim EDLLoanDetailId As Integer = 0
        Insert(x_edlloandetail, Nothing, connectionStringName, EDLLoanDetailId)
    End Sub

    ''' <summary>
    ''' Same default connection and no transaction, but the identity value produced by the insert is
    ''' copied back through the ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_edlloandetail As x_EDLLoanDetail, ByRef EDLLoanDetailId As Integer)
        Insert(x_edlloandetail, Nothing, String.Empty, EDLLoanDetailId)
    End Sub

    Public Shared Sub Insert(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal connectionStringName As String, ByRef EDLLoanDetailId As Integer)
        Insert(x_edlloandetail, Nothing, connectionStringName, EDLLoanDetailId)
    End Sub

    ''' <summary>
    ''' Runs the insert on the caller's transaction, so the row is only permanent once that
    ''' transaction is committed.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal transaction As System.Data.Common.DbTransaction, ByRef EDLLoanDetailId As Integer)
        Insert(x_edlloandetail, transaction, String.Empty, EDLLoanDetailId)
    End Sub

    Public Shared Sub Insert(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Dim EDLLoanDetailId As Integer = 0
        Insert(x_edlloandetail, transaction, connectionStringName, EDLLoanDetailId)
    End Sub

    Public Shared Sub Insert(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal transaction As System.Data.Common.DbTransaction)
        Dim EDLLoanDetailId As Integer = 0
        Insert(x_edlloandetail, transaction, String.Empty, EDLLoanDetailId)
    End Sub

    ''' <summary>
    ''' Builds one INSERT covering all eight non-key columns. Any property that is Nothing becomes
    ''' DBNull, and a date equal to DateTime.MinValue is also sent as NULL. An integer set to
    ''' Int32.MinValue is passed through unchanged here, whereas Update turns it into NULL.
    ''' EDLLoanDetailId is never inserted because the database assigns it.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef EDLLoanDetailId As Integer)
        Dim db As Database
        ' An empty or Nothing name falls back to the connection string name held by ConfigManager;
        ' any other name must match a configured connection string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim paramValue As Object
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into x_EDLLoanDetail(")
        sqlCommand.Append("[EDLLoanId], [EDLLoanDetailColumnId], [EDLLoanDetailRowId], [DetailValue], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's prefix, so on SQL Server "EDLLoanId" becomes
        ' "@EDLLoanId", and the same call is repeated below when the parameter is added so the two
        ' names match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("EDLLoanId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EDLLoanDetailColumnId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EDLLoanDetailRowId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DetailValue"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        ' Batching scope_identity() after the insert makes the command's first result the identity
        ' value created by this statement, which ExecuteScalar returns below.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Every parameter is added whether or not the value is present, because the VALUES list
        ' above always names all eight placeholders.
        If x_edlloandetail.EDLLoanId IsNot Nothing Then
            paramValue = x_edlloandetail.EDLLoanId
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanId"), DbType.Int32, paramValue)

        If x_edlloandetail.EDLLoanDetailColumnId IsNot Nothing Then
            paramValue = x_edlloandetail.EDLLoanDetailColumnId
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailColumnId"), DbType.Int32, paramValue)

        If x_edlloandetail.EDLLoanDetailRowId IsNot Nothing Then
            paramValue = x_edlloandetail.EDLLoanDetailRowId
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailRowId"), DbType.Int32, paramValue)

        If x_edlloandetail.DetailValue IsNot Nothing Then
            paramValue = x_edlloandetail.DetailValue
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("DetailValue"), DbType.String, paramValue)

        If x_edlloandetail.CreatedBy IsNot Nothing Then
            paramValue = x_edlloandetail.CreatedBy
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        ' Both checks are needed: HasValue guards .Value, and DateTime.MinValue is treated as an
        ' unset date rather than a real one.
        If x_edlloandetail.CreatedOn IsNot Nothing AndAlso x_edlloandetail.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = x_edlloandetail.CreatedOn
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If x_edlloandetail.LastModifiedBy IsNot Nothing Then
            paramValue = x_edlloandetail.LastModifiedBy
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If x_edlloandetail.LastModifiedOn IsNot Nothing AndAlso x_edlloandetail.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = x_edlloandetail.LastModifiedOn
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns an Object holding the numeric identity, which is converted
                ' implicitly to Integer on assignment into the ByRef id; without a transaction the
                ' library manages its own connection.
                EDLLoanDetailId = db.ExecuteScalar(dbCommand)
            Else
                EDLLoanDetailId = db.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed; with a transaction the
            ' connection belongs to the caller and must stay open until they commit or roll back.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
        End Try
    End Sub
#End Region
#Region "Update Method"
    ''' <summary>
    ''' Updates the row whose EDLLoanDetailId matches the object's key, on the default connection
    ''' with no transaction, and returns the affected row count.
    ''' </summary>
    Public Shared Function Update(ByVal x_edlloandetail As x_EDLLoanDetail) As Integer
        Dim result As Integer = Update(x_edlloandetail, Nothing, Nothing, String.Empty)
        Return result
    End Function

    Public Shared Function Update(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim result As Integer = Update(x_edlloandetail, Nothing, transaction, String.Empty)
        Return result
    End Function

    Public Shared Function Update(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Update(x_edlloandetail, Nothing, transaction, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' With a criteria string the object's key is ignored and the WHERE clause is the criteria
    ''' text, so the same SET values can be applied to many rows.
    ''' </summary>
    Public Shared Function Update(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal criteria As String) As Integer
        Dim result As Integer = Update(x_edlloandetail, criteria, Nothing, String.Empty)
        Return result
    End Function

    Public Shared Function Update(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Update(x_edlloandetail, criteria, Nothing, connectionStringName)
        Return result
    End Function

    Public Shared Function Update(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim result As Integer = Update(x_edlloandetail, criteria, transaction, String.Empty)
        Return result
    End Function

    Public Shared Function Update(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        If x_edlloandetail.EDLLoanId IsNot Nothing Then
            ' A comma is added only when an earlier assignment is already in the builder, so the
            ' first assignment has no leading separator.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("EDLLoanId = {0}", db.BuildParameterName("EDLLoanId"))
        End If

        If x_edlloandetail.EDLLoanDetailColumnId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("EDLLoanDetailColumnId = {0}", db.BuildParameterName("EDLLoanDetailColumnId"))
        End If

        If x_edlloandetail.EDLLoanDetailRowId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("EDLLoanDetailRowId = {0}", db.BuildParameterName("EDLLoanDetailRowId"))
        End If

        If x_edlloandetail.DetailValue IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("DetailValue = {0}", db.BuildParameterName("DetailValue"))
        End If

        If x_edlloandetail.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_edlloandetail.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_edlloandetail.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_edlloandetail.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing there is nothing to set; 0 is returned without opening a
        ' connection or running any SQL. This test must stay before the WHERE text and the
        ' "update" prefix are added, or the length would never be zero.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' A non-empty criteria is concatenated verbatim after "where" with no parameters, so it
        ' must be a complete SQL condition using literal values or column names.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  EDLLoanDetailId = {0}", db.BuildParameterName("EDLLoanDetailId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The statement head is inserted at position 0 last, so the emptiness test above sees only
        ' the SET assignments.
        sqlCommand.Insert(0, "update x_EDLLoanDetail set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under exactly the same Nothing checks as the SET items, so every
        ' placeholder in the text has one matching parameter and none are extra.
        If x_edlloandetail.EDLLoanId IsNot Nothing Then
            ' Int32.MinValue is treated as a request to clear the column, so it is sent as DBNull
            ' instead of the number.
            If x_edlloandetail.EDLLoanId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanId"), DbType.Int32, x_edlloandetail.EDLLoanId)
            End If
        End If

        If x_edlloandetail.EDLLoanDetailColumnId IsNot Nothing Then
            If x_edlloandetail.EDLLoanDetailColumnId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailColumnId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailColumnId"), DbType.Int32, x_edlloandetail.EDLLoanDetailColumnId)
            End If
        End If

        If x_edlloandetail.EDLLoanDetailRowId IsNot Nothing Then
            If x_edlloandetail.EDLLoanDetailRowId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailRowId"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailRowId"), DbType.Int32, x_edlloandetail.EDLLoanDetailRowId)
            End If
        End If

        ' DetailValue has no sentinel check, so any non-Nothing string, including an empty one, is
        ' written as is.
        If x_edlloandetail.DetailValue IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("DetailValue"), DbType.String, x_edlloandetail.DetailValue)
        End If

        If x_edlloandetail.CreatedBy IsNot Nothing Then
            If x_edlloandetail.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_edlloandetail.CreatedBy)
            End If
        End If

        If x_edlloandetail.CreatedOn IsNot Nothing Then
            If x_edlloandetail.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_edlloandetail.CreatedOn)
            End If
        End If

        If x_edlloandetail.LastModifiedBy IsNot Nothing Then
            If x_edlloandetail.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_edlloandetail.LastModifiedBy)
            End If
        End If

        If x_edlloandetail.LastModifiedOn IsNot Nothing Then
            If x_edlloandetail.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_edlloandetail.LastModifiedOn)
            End If
        End If

        ' The key parameter exists only in the default WHERE clause, so it is added only when no
        ' criteria string replaced that clause.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailId"), DbType.Int32, x_edlloandetail.EDLLoanDetailId)
        End If
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed, which becomes the method
                ' result; 0 means no row matched.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Same rule as in Insert: the connection is closed only when this method is not taking
            ' part in a caller's transaction.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
        End Try
    End Function
#End Region
#Region "Delete Method"
    ''' <summary>
    ''' Deletes the single row whose EDLLoanDetailId equals the object's key, using the default
    ''' connection and no transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal x_edlloandetail As x_EDLLoanDetail) As Integer
        Dim result As Integer = Delete(x_edlloandetail, Nothing, Nothing, String.Empty)
        Return result
    End Function

    Public Shared Function Delete(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim result As Integer = Delete(x_edlloandetail, Nothing, transaction, String.Empty)
        Return result
    End Function

    Public Shared Function Delete(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Delete(x_edlloandetail, Nothing, transaction, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Criteria-only overloads pass Nothing for the object, so they need a non-empty criteria; with
    ''' an empty one the full method reads the key from that Nothing object.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return result
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return result
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Removes either the row matching the object's key or every row matching the criteria text,
    ''' and returns how many rows were deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal x_edlloandetail As x_EDLLoanDetail, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from x_EDLLoanDetail")
        ' The criteria text goes into the SQL as written. With the default key clause, the object
        ' must be supplied so its EDLLoanDetailId can fill the parameter added below.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where EDLLoanDetailId =  {0}", db.BuildParameterName("EDLLoanDetailId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EDLLoanDetailId"), DbType.Int32, x_edlloandetail.EDLLoanDetailId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open under a caller's transaction and closed otherwise,
            ' matching Insert and Update.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
        End Try
    End Function
#End Region
#Region "Retrieve Method"
    ''' <summary>
    ''' Runs "select * from x_EDLLoanDetail", adding " where " plus the criteria only when criteria
    ''' is non-empty, and maps every row into a list through BuildList. With no criteria the whole
    ''' table is read, and an empty result gives an empty list rather than Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_EDLLoanDetail)
        Dim commandText As String = "select * from x_EDLLoanDetail"

        If Not String.IsNullOrEmpty(criteria) Then
            commandText += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim reader As System.Data.IDataReader = Nothing
        Try
            reader = db.ExecuteReader(CommandType.Text, commandText)
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed here even when BuildList throws, which also releases the
            ' connection that ExecuteReader opened for it.
            If reader IsNot Nothing AndAlso reader.IsClosed = False Then reader.Close()
        End Try
    End Function
    Public Shared Function Retrieve() As List(Of x_EDLLoanDetail)
        Dim result As List(Of x_EDLLoanDetail) = Retrieve(String.Empty, String.Empty)
        Return result
    End Function
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_EDLLoanDetail)
        Dim result As List(Of x_EDLLoanDetail) = Retrieve(criteria, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Formats the integer key straight into the criteria, so 42 becomes "EDLLoanDetailId = 42",
    ''' and returns the first matching row or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal edlloandetailid As Integer, ByVal connectionStringName As String) As x_EDLLoanDetail
        Dim c As List(Of x_EDLLoanDetail) = Retrieve(String.Format("EDLLoanDetailId = {0}", edlloandetailid), connectionStringName)
        If c.Count = 0 Then
            Return Nothing
        Else
            Return c(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal edlloandetailid As Integer) As x_EDLLoanDetail
        Dim result As x_EDLLoanDetail = RetrieveByKey(edlloandetailid, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Reads rows until the reader is exhausted, creating a new object per row. The result set must
    ''' contain every column named below, and a column holding DBNull is skipped, leaving that
    ''' property at whatever a new x_EDLLoanDetail starts with.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As System.Data.IDataReader) As List(Of x_EDLLoanDetail)
        Dim x_edlloandetailList As New List(Of x_EDLLoanDetail)
        Dim x_edlloandetail As x_EDLLoanDetail

        While dataReader.Read()
            x_edlloandetail = New x_EDLLoanDetail
            ' CType performs the conversion from the reader's value to Integer, String or
            ' DateTime, and throws if the column's database type cannot be converted.
            If Not IsDBNull(dataReader("EDLLoanDetailId")) Then x_edlloandetail.EDLLoanDetailId = CType(dataReader("EDLLoanDetailId"), Integer)
            If Not IsDBNull(dataReader("EDLLoanId")) Then x_edlloandetail.EDLLoanId = CType(dataReader("EDLLoanId"), Integer)
            If Not IsDBNull(dataReader("EDLLoanDetailColumnId")) Then x_edlloandetail.EDLLoanDetailColumnId = CType(dataReader("EDLLoanDetailColumnId"), Integer)
            If Not IsDBNull(dataReader("EDLLoanDetailRowId")) Then x_edlloandetail.EDLLoanDetailRowId = CType(dataReader("EDLLoanDetailRowId"), Integer)
            If Not IsDBNull(dataReader("DetailValue")) Then x_edlloandetail.DetailValue = CType(dataReader("DetailValue"), String)
            If Not IsDBNull(dataReader("CreatedBy")) Then x_edlloandetail.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then x_edlloandetail.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then x_edlloandetail.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then x_edlloandetail.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            x_edlloandetailList.Add(x_edlloandetail)
        End While

        Return x_edlloandetailList

    End Function
#End Region
#Region "ToList"
    ''' <summary>
    ''' Maps each DataTable row to a new object by reflection, matching property names to column
    ''' names. A table with no rows returns Nothing instead of an empty list, so callers must check
    ''' for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_EDLLoanDetail)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim x_edlloandetailList As New List(Of x_EDLLoanDetail)
        Dim x_edlloandetail As x_EDLLoanDetail
        x_edlloandetail = New x_EDLLoanDetail
        ' The property list is taken once from a throwaway instance and reused for every row,
        ' since all rows map to the same type.
        Dim x_edlloandetailPropertyInfo As System.Reflection.PropertyInfo() = x_edlloandetail.[GetType]().GetProperties()
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            x_edlloandetail = New x_EDLLoanDetail
            For Each pi As System.Reflection.PropertyInfo In x_edlloandetailPropertyInfo
                ' Every public property of x_EDLLoanDetail needs a column of the same name, or the
                ' row lookup throws; DBNull becomes Nothing and other values are assigned without
                ' conversion, so column types must already match the property types.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(x_edlloandetail, Nothing, Nothing)
                Else
                    pi.SetValue(x_edlloandetail, dr(pi.Name), Nothing)
                End If
            Next
            x_edlloandetailList.Add(x_edlloandetail)
        Next
        x_edlloandetail = Nothing
        x_edlloandetailPropertyInfo = Nothing
        Return x_edlloandetailList
    End Function
#End Region
#Region "ToDataTable"
    ''' <summary>
    ''' Builds a DataTable whose columns mirror the public properties of the first list item, then
    ''' adds one row per item. An empty list returns Nothing, and a Nothing list fails at the Count
    ''' check.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_edlloandetailList As List(Of x_EDLLoanDetail)) As DataTable
        If x_edlloandetailList.Count = 0 Then Return Nothing
        Dim dr As DataRow
        Dim x_edlloandetailPropertyInfo As System.Reflection.PropertyInfo() = x_edlloandetailList.Item(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        For i As Integer = 0 To x_edlloandetailPropertyInfo.Length - 1
            Dim pi As System.Reflection.PropertyInfo = x_edlloandetailPropertyInfo(i)
            ' DataColumn needs the underlying type rather than Nullable(Of T), so the type name is
            ' cut down to the bracketed argument. For example, "System.Nullable`1[System.Int32]"
            ' becomes "[System.Int32]", then "System.Int32" once the brackets are removed.
            ' Type.GetType is called with throwOnError False and ignoreCase True.
            If pi.PropertyType.IsGenericType = True Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
        Next
        For i As Integer = 0 To x_edlloandetailList.Count - 1
            Dim x_edlloandetail As x_EDLLoanDetail = x_edlloandetailList.Item(i)
            dr = dt.NewRow()
            For Each pi As System.Reflection.PropertyInfo In x_edlloandetailPropertyInfo
                ' Properties that return Nothing, including empty nullable values, are stored as
                ' DBNull so the row accepts them in typed columns.
                If pi.GetValue(x_edlloandetail, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(x_edlloandetail, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        x_edlloandetailPropertyInfo = Nothing
        Return dt
    End Function
#End Region
End Class
End Namespace
