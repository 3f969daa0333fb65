#Region "Namespace Reference"
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region
Namespace DataAccessLayer
''' <summary>
''' Persists b_NHFCollectionDataFile objects to the b_NHFCollectionDataFile table through Enterprise
''' Library Database objects, using SQL text built at run time. Every overload of Insert, Update and
''' Delete funnels into one full overload that takes an optional transaction and connection string
''' name; an empty name falls back to ConfigManager.ConnectionStringName. Insert returns the new
''' identity value, while Update and Delete return affected row counts. Retrieve and RetrieveByKey
''' map rows through BuildList. ToListOfObjects and ToDataTable convert between DataTables and lists
''' by reflecting over the entity's public properties, so column names must match property names.
''' </summary>
Public Class b_NHFCollectionDataFileDalc
#Region "Insert Function"
    ''' <summary>
    ''' Convenience overloads that don't take an id variable pass a throwaway local, so the
    ''' generated key is discarded. Passing Nothing for the transaction and String.Empty for the
    ''' name means the full overload runs in its own connection against the default configured
    ''' database.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile)
        Dim _NHFCollectionDataFileId As Integer = 0
        Insert(b_nhfcollectiondatafile, Nothing, String.Empty, _NHFCollectionDataFileId)
    End Sub

    Public Shared Sub Insert(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal connectionStringName As String)
        Dim _NHFCollectionDataFileId As Integer = 0
        Insert(b_nhfcollectiondatafile, Nothing, connectionStringName, _NHFCollectionDataFileId)
    End Sub

    ''' <summary>
    ''' Use an overload with a ByRef NHFCollectionDataFileId when the caller needs the identity
    ''' assigned by the database, for example to insert child rows that reference it.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByRef NHFCollectionDataFileId As Integer)
        Insert(b_nhfcollectiondatafile, Nothing, String.Empty, NHFCollectionDataFileId)
    End Sub

    Public Shared Sub Insert(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal connectionStringName As String, ByRef NHFCollectionDataFileId As Integer)
        Insert(b_nhfcollectiondatafile, Nothing, connectionStringName, NHFCollectionDataFileId)
    End Sub

    ''' <summary>
    ''' Passing a transaction makes the insert part of the caller's unit of work, and the caller
    ''' stays responsible for committing, rolling back and closing its connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal transaction As DbTransaction, ByRef NHFCollectionDataFileId As Integer)
        Insert(b_nhfcollectiondatafile, transaction, String.Empty, NHFCollectionDataFileId)
    End Sub

    Public Shared Sub Insert(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim _NHFCollectionDataFileId As Integer = 0
        Insert(b_nhfcollectiondatafile, transaction, connectionStringName, _NHFCollectionDataFileId)
    End Sub

    Public Shared Sub Insert(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal transaction As DbTransaction)
        Dim _NHFCollectionDataFileId As Integer = 0
        Insert(b_nhfcollectiondatafile, transaction, String.Empty, _NHFCollectionDataFileId)
    End Sub

    ''' <summary>
    ''' Writes every non-key column, sends NULL for anything unset, and returns the new row's
    ''' identity through NHFCollectionDataFileId. NHFCollectionDataFileId itself is not in the
    ''' column list, so the table supplies it.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef NHFCollectionDataFileId As Integer)
        Dim db As Database
        ' An empty or Nothing connectionStringName selects the default name from ConfigManager;
        ' any other value must be a connection string name the factory can resolve.
        If String.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim cmd As DbCommand
        Dim params As Object
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into b_NHFCollectionDataFile(")
        ' The column order here must match the order of the parameter placeholders appended below,
        ' because the values clause is positional.
        sqlCommand.Append("[ClientId], [OrgElementId], [SheetDate], [SheetAmount], [FileName], [OriginalFileName], [IsProcessed], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ClientId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OrgElementId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SheetDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("SheetAmount"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FileName"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OriginalFileName"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsProcessed"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Because scope_identity() is appended to the same batch, ExecuteScalar returns the
        ' identity generated by this insert in this scope. CInt then turns it into an Integer; for
        ' example, a returned 1057 sets NHFCollectionDataFileId to 1057.
        sqlCommand.Append(" select scope_identity()")
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Each property is written only if it is not Nothing; otherwise DBNull.Value is sent, so
        ' unset values become NULL in the table rather than a default.
        If b_nhfcollectiondatafile.ClientId IsNot Nothing Then params = b_nhfcollectiondatafile.ClientId Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("ClientId"), DbType.Int32, params)
        If b_nhfcollectiondatafile.OrgElementId IsNot Nothing Then params = b_nhfcollectiondatafile.OrgElementId Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, params)
        ' Date properties holding DateTime.MinValue are also sent as NULL, so MinValue acts as a
        ' "no date" sentinel alongside Nothing.
        If b_nhfcollectiondatafile.SheetDate IsNot Nothing AndAlso b_nhfcollectiondatafile.SheetDate.Value <> DateTime.MinValue Then params = b_nhfcollectiondatafile.SheetDate Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("SheetDate"), DbType.DateTime, params)
        If b_nhfcollectiondatafile.SheetAmount IsNot Nothing Then params = b_nhfcollectiondatafile.SheetAmount Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("SheetAmount"), DbType.Decimal, params)
        If b_nhfcollectiondatafile.FileName IsNot Nothing Then params = b_nhfcollectiondatafile.FileName Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("FileName"), DbType.String, params)
        If b_nhfcollectiondatafile.OriginalFileName IsNot Nothing Then params = b_nhfcollectiondatafile.OriginalFileName Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("OriginalFileName"), DbType.String, params)
        If b_nhfcollectiondatafile.IsProcessed IsNot Nothing Then params = b_nhfcollectiondatafile.IsProcessed Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("IsProcessed"), DbType.Boolean, params)
        If b_nhfcollectiondatafile.CreatedBy IsNot Nothing Then params = b_nhfcollectiondatafile.CreatedBy Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.String, params)
        If b_nhfcollectiondatafile.CreatedOn IsNot Nothing AndAlso b_nhfcollectiondatafile.CreatedOn.Value <> DateTime.MinValue Then params = b_nhfcollectiondatafile.CreatedOn Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, params)
        If b_nhfcollectiondatafile.LastModifiedBy IsNot Nothing Then params = b_nhfcollectiondatafile.LastModifiedBy Else params = DBNull.Value
        ' LastModifiedBy is bound as Int32 while CreatedBy is bound as String, which follows the
        ' types of the two model properties.
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, params)
        If b_nhfcollectiondatafile.LastModifiedOn IsNot Nothing AndAlso b_nhfcollectiondatafile.LastModifiedOn.Value <> DateTime.MinValue Then params = b_nhfcollectiondatafile.LastModifiedOn Else params = DBNull.Value
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, params)
        ' Without a transaction the Database object runs the command on its own connection; with
        ' one, the command joins the transaction's connection.
        Try
            If transaction Is Nothing Then
                NHFCollectionDataFileId = CInt(db.ExecuteScalar(cmd))
            Else
                NHFCollectionDataFileId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was given, since a
            ' transaction's connection belongs to the caller and must stay open until commit or
            ' rollback.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Functions"
    ''' <summary>
    ''' Overloads without criteria update the row whose key equals the entity's
    ''' NHFCollectionDataFileId. Overloads with criteria apply the same SET list to every row
    ''' matching that WHERE text.
    ''' </summary>
    Public Shared Function Update(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile) As Integer
        Return Update(b_nhfcollectiondatafile, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal transaction As DbTransaction) As Integer
        Return Update(b_nhfcollectiondatafile, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_nhfcollectiondatafile, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal criteria As String) As Integer
        Return Update(b_nhfcollectiondatafile, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_nhfcollectiondatafile, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_nhfcollectiondatafile, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a partial UPDATE in which only properties that are not Nothing appear in the SET
    ''' list, so Nothing means "leave this column unchanged". It returns the number of affected
    ''' rows, or 0 without touching the database when nothing is set.
    ''' </summary>
    Public Shared Function Update(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim sqlCommand As New StringBuilder()
        ' Each block adds "Column = parameter" for one non-Nothing property. Names come from
        ' BuildParameterName, so the placeholder prefix suits the configured provider, such as
        ' @ClientId for SQL Server.
        If b_nhfcollectiondatafile.ClientId IsNot Nothing Then
            ' A comma is added before every clause except the first, detected by the builder still
            ' being empty. For example, with only ClientId and FileName set, this gives "ClientId
            ' = @ClientId, FileName = @FileName".
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("ClientId = {0}", db.BuildParameterName("ClientId"))
        End If
        If b_nhfcollectiondatafile.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If b_nhfcollectiondatafile.SheetDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("SheetDate = {0}", db.BuildParameterName("SheetDate"))
        End If
        If b_nhfcollectiondatafile.SheetAmount IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("SheetAmount = {0}", db.BuildParameterName("SheetAmount"))
        End If
        If b_nhfcollectiondatafile.FileName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("FileName = {0}", db.BuildParameterName("FileName"))
        End If
        If b_nhfcollectiondatafile.OriginalFileName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("OriginalFileName = {0}", db.BuildParameterName("OriginalFileName"))
        End If
        If b_nhfcollectiondatafile.IsProcessed IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("IsProcessed = {0}", db.BuildParameterName("IsProcessed"))
        End If
        If b_nhfcollectiondatafile.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If b_nhfcollectiondatafile.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If b_nhfcollectiondatafile.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If b_nhfcollectiondatafile.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand = sqlCommand.Append(", ")
            End If
            sqlCommand = sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' An entity with every property Nothing would otherwise produce "update ... set  where
        ' ...", which is invalid SQL, so it short-circuits with a row count of 0.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the update targets the entity's key; otherwise the criteria string is
        ' appended as given and must be valid WHERE text on its own, with no parameters bound for
        ' it.
        If String.IsNullOrEmpty(criteria) Then sqlCommand.AppendFormat("  where  NHFCollectionDataFileId = {0}", db.BuildParameterName("NHFCollectionDataFileId")) Else sqlCommand.AppendFormat(" where {0}", criteria)
        ' The "update ... set " prefix is inserted at position 0 only after the SET list and WHERE
        ' clause exist, because the emptiness checks above depend on the builder holding only SET
        ' clauses.
        sqlCommand.Insert(0, "update b_NHFCollectionDataFile set ")
        Dim cmd As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Parameters are added under exactly the same non-Nothing conditions as the SET clauses
        ' above, so every placeholder in the SQL gets one matching parameter; changing one pass
        ' without the other breaks the command.
        If b_nhfcollectiondatafile.ClientId IsNot Nothing Then
            ' Integer.MinValue is a sentinel for "set this column to NULL". For example, ClientId
            ' = Integer.MinValue yields "ClientId = @ClientId" bound to DBNull, while Nothing
            ' leaves ClientId out of the statement.
            If Equals(b_nhfcollectiondatafile.ClientId.Value, Integer.MinValue) Then db.AddInParameter(cmd, db.BuildParameterName("ClientId"), DbType.Int32, DBNull.Value) Else db.AddInParameter(cmd, db.BuildParameterName("ClientId"), DbType.Int32, b_nhfcollectiondatafile.ClientId)
        End If
        If b_nhfcollectiondatafile.OrgElementId IsNot Nothing Then
            If Equals(b_nhfcollectiondatafile.OrgElementId.Value, Integer.MinValue) Then db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value) Else db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, b_nhfcollectiondatafile.OrgElementId)
        End If
        If b_nhfcollectiondatafile.SheetDate IsNot Nothing Then
            If Equals(b_nhfcollectiondatafile.SheetDate.Value, DateTime.MinValue) Then db.AddInParameter(cmd, db.BuildParameterName("SheetDate"), DbType.DateTime, DBNull.Value) Else db.AddInParameter(cmd, db.BuildParameterName("SheetDate"), DbType.DateTime, b_nhfcollectiondatafile.SheetDate)
        End If
        If b_nhfcollectiondatafile.SheetAmount IsNot Nothing Then
            ' Decimal.MinValue plays the same NULL-sentinel role for SheetAmount, and
            ' DateTime.MinValue does so for the date columns.
            If Equals(b_nhfcollectiondatafile.SheetAmount.Value, Decimal.MinValue) Then db.AddInParameter(cmd, db.BuildParameterName("SheetAmount"), DbType.Decimal, DBNull.Value) Else db.AddInParameter(cmd, db.BuildParameterName("SheetAmount"), DbType.Decimal, b_nhfcollectiondatafile.SheetAmount)
        End If
        ' String and Boolean columns have no sentinel here, so Update can change them but cannot
        ' set them to NULL; an empty string is written as an empty string.
        If b_nhfcollectiondatafile.FileName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("FileName"), DbType.String, b_nhfcollectiondatafile.FileName)
        End If
        If b_nhfcollectiondatafile.OriginalFileName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("OriginalFileName"), DbType.String, b_nhfcollectiondatafile.OriginalFileName)
        End If
        If b_nhfcollectiondatafile.IsProcessed IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("IsProcessed"), DbType.Boolean, b_nhfcollectiondatafile.IsProcessed)
        End If
        If b_nhfcollectiondatafile.CreatedBy IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.String, b_nhfcollectiondatafile.CreatedBy)
        End If
        If b_nhfcollectiondatafile.CreatedOn IsNot Nothing Then
            If Equals(b_nhfcollectiondatafile.CreatedOn.Value, DateTime.MinValue) Then db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value) Else db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_nhfcollectiondatafile.CreatedOn)
        End If
        If b_nhfcollectiondatafile.LastModifiedBy IsNot Nothing Then
            If Equals(b_nhfcollectiondatafile.LastModifiedBy.Value, Integer.MinValue) Then db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value) Else db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_nhfcollectiondatafile.LastModifiedBy)
        End If
        If b_nhfcollectiondatafile.LastModifiedOn IsNot Nothing Then
            If Equals(b_nhfcollectiondatafile.LastModifiedOn.Value, DateTime.MinValue) Then db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value) Else db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_nhfcollectiondatafile.LastModifiedOn)
        End If
        ' The key parameter is bound only in the no-criteria case, matching the WHERE clause
        ' chosen above.
        If String.IsNullOrEmpty(criteria) Then db.AddInParameter(cmd, db.BuildParameterName("NHFCollectionDataFileId"), DbType.Int32, b_nhfcollectiondatafile.NHFCollectionDataFileId)
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery's result is returned directly, so callers can treat 0 as "no row
                ' matched the key or criteria".
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when the command did not run inside a
            ' caller-owned transaction.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Functions"
    ''' <summary>
    ''' These overloads delete by the entity's NHFCollectionDataFileId, so the entity passed must
    ''' not be Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile) As Integer
        Return Delete(b_nhfcollectiondatafile, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_nhfcollectiondatafile, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_nhfcollectiondatafile, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based overloads pass Nothing as the entity, so they depend on criteria being
    ''' non-empty, because an empty criteria makes the full overload read the key from the entity.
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
    ''' Deletes either the single row whose key matches the entity or every row matching the
    ''' criteria text, and returns the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal b_nhfcollectiondatafile As b_NHFCollectionDataFile, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from b_NHFCollectionDataFile")
        ' Criteria, when given, is inserted verbatim after WHERE; no parameter is bound for it, so
        ' any values must already be in the text.
        If String.IsNullOrEmpty(criteria) Then sqlCommand.AppendFormat(" where NHFCollectionDataFileId =  {0}", db.BuildParameterName("NHFCollectionDataFileId")) Else sqlCommand.AppendFormat(" where {0}", criteria)
        Dim cmd As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The key parameter exists only when the WHERE clause references it. Its value is read
        ' from the entity here, which is where a Nothing entity with empty criteria would fail.
        If String.IsNullOrEmpty(criteria) Then db.AddInParameter(cmd, db.BuildParameterName("NHFCollectionDataFileId"), DbType.Int32, b_nhfcollectiondatafile.NHFCollectionDataFileId)
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Functions"
    ''' <summary>
    ''' Returns every column of the rows matching criteria as a list, which is empty, not Nothing,
    ''' when no row matches. Empty criteria returns the whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_NHFCollectionDataFile)
        Dim sqlCommand As String = "select * from b_NHFCollectionDataFile"
        If Not String.IsNullOrEmpty(criteria) Then
            ' Criteria is concatenated as raw SQL, so callers must supply complete WHERE text,
            ' such as "IsProcessed = 0".
            sqlCommand &= " where " & criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dataReader As IDataReader = Nothing
        Try
            ' The reader must stay open while BuildList walks it, which is why mapping happens
            ' inside the Try and closing is left to the Finally.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed whether mapping succeeds or throws, releasing its connection;
            ' the IsClosed check avoids a second close.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of b_NHFCollectionDataFile)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_NHFCollectionDataFile)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' The integer key is formatted into criteria, so id 42 runs "select * from
    ''' b_NHFCollectionDataFile where NHFCollectionDataFileId = 42".
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal nhfcollectiondatafileid As Int32, ByVal connectionStringName As String) As b_NHFCollectionDataFile
        Dim list As List(Of b_NHFCollectionDataFile) = Retrieve(String.Format("NHFCollectionDataFileId = {0}", nhfcollectiondatafileid), connectionStringName)
        ' Nothing signals "not found"; when the key matches, the first row is returned.
        If list.Count = 0 Then Return Nothing Else Return list(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal nhfcollectiondatafileid As Int32) As b_NHFCollectionDataFile
        Return RetrieveByKey(nhfcollectiondatafileid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new entity by column name, so every column read here must be
    ''' present in the result set, as select * ensures.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_NHFCollectionDataFile)
        Dim list As New List(Of b_NHFCollectionDataFile)
        Dim b_nhfcollectiondatafile As b_NHFCollectionDataFile
        While dataReader.Read()
            b_nhfcollectiondatafile = New b_NHFCollectionDataFile()
            ' A column holding DBNull is skipped, leaving that property at whatever value a new
            ' b_NHFCollectionDataFile gives it.
            If Not IsDBNull(dataReader("NHFCollectionDataFileId")) Then
                b_nhfcollectiondatafile.NHFCollectionDataFileId = CType(dataReader("NHFCollectionDataFileId"), Integer)
            End If
            If Not IsDBNull(dataReader("ClientId")) Then
                b_nhfcollectiondatafile.ClientId = CType(dataReader("ClientId"), Integer)
            End If
            If Not IsDBNull(dataReader("OrgElementId")) Then
                b_nhfcollectiondatafile.OrgElementId = CType(dataReader("OrgElementId"), Integer)
            End If
            If Not IsDBNull(dataReader("SheetDate")) Then
                b_nhfcollectiondatafile.SheetDate = CType(dataReader("SheetDate"), DateTime)
            End If
            If Not IsDBNull(dataReader("SheetAmount")) Then
                b_nhfcollectiondatafile.SheetAmount = CType(dataReader("SheetAmount"), Decimal)
            End If
            If Not IsDBNull(dataReader("FileName")) Then
                b_nhfcollectiondatafile.FileName = CType(dataReader("FileName"), String)
            End If
            If Not IsDBNull(dataReader("OriginalFileName")) Then
                b_nhfcollectiondatafile.OriginalFileName = CType(dataReader("OriginalFileName"), String)
            End If
            If Not IsDBNull(dataReader("IsProcessed")) Then
                b_nhfcollectiondatafile.IsProcessed = CType(dataReader("IsProcessed"), Boolean)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_nhfcollectiondatafile.CreatedBy = CType(dataReader("CreatedBy"), String)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_nhfcollectiondatafile.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_nhfcollectiondatafile.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_nhfcollectiondatafile.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            list.Add(b_nhfcollectiondatafile)
        End While
        Return list
    End Function

    ''' <summary>
    ''' Converts DataTable rows into entities by reflection, with one column per public property.
    ''' Unlike Retrieve, it returns Nothing rather than an empty list when the table has no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_NHFCollectionDataFile)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim list As New List(Of b_NHFCollectionDataFile)
        Dim b_nhfcollectiondatafile As New b_NHFCollectionDataFile
        ' The property array is read once from a sample instance and reused for every row, since
        ' all rows map to the same type.
        Dim pArr As PropertyInfo() = b_nhfcollectiondatafile.[GetType]().GetProperties()
        For Each dr As DataRow In dt.Rows
            b_nhfcollectiondatafile = New b_NHFCollectionDataFile()
            For Each p As PropertyInfo In pArr
                ' dr(p.Name) requires a column for every public property, so a table missing one
                ' throws. DBNull becomes Nothing, and other values are assigned as stored, so
                ' column types must be assignable to the property types.
                If dr(p.Name) Is DBNull.Value Then p.SetValue(b_nhfcollectiondatafile, Nothing, Nothing) Else p.SetValue(b_nhfcollectiondatafile, dr(p.Name), Nothing)
            Next
            list.Add(b_nhfcollectiondatafile)
        Next
        b_nhfcollectiondatafile = Nothing
        pArr = Nothing
        Return list
    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns mirror the entity's public properties, with one row per
    ''' list item. An empty list returns Nothing instead of an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_nhfcollectiondatafileList As List(Of b_NHFCollectionDataFile)) As DataTable
        If b_nhfcollectiondatafileList.Count = 0 Then Return Nothing
        Dim dr As DataRow
        ' The schema comes from the first item's runtime type, and every later item is read with
        ' the same PropertyInfo array.
        Dim pArr As PropertyInfo() = b_nhfcollectiondatafileList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim i As Integer = 0
        While i < pArr.Length
            Dim p As PropertyInfo = pArr(i)
            ' DataTable columns cannot be Nullable, so a generic property type is unwrapped by
            ' name. For example, "System.Nullable`1[System.Int32]" is cut from "[" to give
            ' "[System.Int32]", the brackets are removed to leave "System.Int32", and Type.GetType
            ' resolves it without throwing and ignoring case.
            If p.PropertyType.IsGenericType Then dt.Columns.Add(New DataColumn(p.Name, Type.[GetType](p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True))) Else dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
            i += 1
        End While
        i = 0
        While i < b_nhfcollectiondatafileList.Count
            Dim b_nhfcollectiondatafile As b_NHFCollectionDataFile = b_nhfcollectiondatafileList(i)
            dr = dt.NewRow()
            For Each p As PropertyInfo In pArr
                ' A property that is Nothing is stored as DBNull.Value, so unset Nullable values
                ' and Nothing strings appear as nulls in the row.
                If p.GetValue(b_nhfcollectiondatafile, Nothing) Is Nothing Then dr(p.Name) = DBNull.Value Else dr(p.Name) = p.GetValue(b_nhfcollectiondatafile, Nothing)
            Next
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        pArr = Nothing
        Return dt
    End Function

#End Region

End Class
End Namespace
