' Reads and writes rows of the p_CreditCeiling table through the Enterprise Library Database
' object, and maps each row to a p_CreditCeiling model and back. Each operation has thin overloads
' that fill in defaults and pass them on to one full method. That method takes an optional
' transaction, an optional connection string name and, for update and delete, an optional raw
' WHERE clause. The full methods build SQL text with provider-specific parameter names, turn
' Nothing (and, in Update, MinValue sentinels) into database NULL, run the command, and close its
' connection only when no transaction was given. Retrieve uses the private BuildList mapper, while
' ToDataTable and ToListOfObjects convert between lists and DataTables by reflecting over the
' model's public properties.
#Region " Namespaces "

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
''' <summary>
''' Holds only Shared methods and no fields, so calls keep no state between them and share a
''' database transaction only when the caller passes one in.
''' </summary>
Public Class p_CreditCeilingDalc

#Region " Insert "

    ''' <summary>
    ''' The Insert overloads all forward to the four-argument version. A missing connection name
    ''' becomes String.Empty and a missing transaction becomes Nothing. Overloads without a
    ''' CreditCeilingId argument pass Nothing for the ByRef id, so the generated key lands in a
    ''' temporary and the caller never sees it.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_creditceiling As p_CreditCeiling)
        
        Insert(p_creditceiling, Nothing, String.Empty, Nothing)
        
    End Sub
    
    Public Shared Sub Insert(ByVal p_creditceiling As p_CreditCeiling, ByVal connectionStringName As String)
        
        Insert(p_creditceiling, Nothing, connectionStringName, Nothing)
        
    End Sub
    
    ''' <summary>
    ''' Use this overload, or another one with a ByRef CreditCeilingId, when the caller needs the
    ''' new key; it runs on the default connection without a transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_creditceiling As p_CreditCeiling, ByRef CreditCeilingId As Int32)
        
        Insert(p_creditceiling, Nothing, String.Empty, CreditCeilingId)
        
    End Sub
    
    Public Shared Sub Insert(ByVal p_creditceiling As p_CreditCeiling, ByVal connectionStringName As String, ByRef CreditCeilingId As Int32)
        
        Insert(p_creditceiling, Nothing, connectionStringName, CreditCeilingId)
        
    End Sub
    
    ''' <summary>
    ''' Passing a transaction makes the insert part of the caller's unit of work, and the connection
    ''' stays open so the caller can commit or roll back.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_creditceiling As p_CreditCeiling, ByVal transaction As DbTransaction, ByRef CreditCeilingId As Int32)
        
        Insert(p_creditceiling, transaction, String.Empty, CreditCeilingId)
        
    End Sub

    Public Shared Sub Insert(ByVal p_creditceiling As p_CreditCeiling, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        
        Insert(p_creditceiling, transaction, connectionStringName, Nothing)
        
    End Sub
    
    Public Shared Sub Insert(ByVal p_creditceiling As p_CreditCeiling, ByVal transaction As DbTransaction)
        
        Insert(p_creditceiling, transaction, String.Empty, Nothing)
        
    End Sub
    
    ''' <summary>
    ''' Inserts every column except CreditCeilingId, which the database generates, and returns that
    ''' key through the ByRef argument; the CreditCeilingId property of the passed object is neither
    ''' read nor updated.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_creditceiling As p_CreditCeiling, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CreditCeilingId As Int32)

        Dim db As Database
        
        ' An empty or Nothing name selects the connection string named in the shared
        ' configuration; any other value must match a configured connection string name.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim sqlQuery As New StringBuilder

        sqlQuery.Append("insert into p_CreditCeiling(")
        ' The column order here must match the order of the placeholders appended below, because
        ' the VALUES list is matched to the columns by position, even though the parameters
        ' themselves are bound by name.
        sqlQuery.Append("[TargetMarketId], [Amount], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("TargetMarketId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Amount"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' Running scope_identity in the same batch makes the command return the identity created
        ' by this insert, and ExecuteScalar reads that single value back.
        sqlQuery.Append(" select scope_identity()")

        command = db.GetSqlStringCommand(sqlQuery.ToString())

        ' Unlike Update, Insert maps only Nothing and DateTime.MinValue to NULL; any other
        ' MinValue is inserted as that value.
        Dim valueTargetMarketId As Object
        ' Each property is sent as its own value, or as DBNull when it is Nothing. The parameter
        ' name comes from the same BuildParameterName call as its placeholder, so the two always
        ' agree.
        If p_creditceiling.TargetMarketId IsNot Nothing Then        
            valueTargetMarketId = p_creditceiling.TargetMarketId
        Else       
            valueTargetMarketId = DBNull.Value       
        End If        
        db.AddInParameter(command, db.BuildParameterName("TargetMarketId"), DbType.Int32, valueTargetMarketId)

        Dim valueAmount As Object
        If p_creditceiling.Amount IsNot Nothing Then        
            valueAmount = p_creditceiling.Amount
        Else       
            valueAmount = DBNull.Value       
        End If        
        db.AddInParameter(command, db.BuildParameterName("Amount"), DbType.Decimal, valueAmount)

        Dim valueRemarks As Object
        If p_creditceiling.Remarks IsNot Nothing Then        
            valueRemarks = p_creditceiling.Remarks
        Else       
            valueRemarks = DBNull.Value       
        End If        
        ' Remarks has no sentinel: an empty string is stored as an empty string, and only Nothing
        ' becomes NULL.
        db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, valueRemarks)

        Dim valueStatus As Object
        If p_creditceiling.Status IsNot Nothing Then        
            valueStatus = p_creditceiling.Status
        Else       
            valueStatus = DBNull.Value       
        End If        
        db.AddInParameter(command, db.BuildParameterName("Status"), DbType.Int32, valueStatus)

        Dim valueCreatedBy As Object
        If p_creditceiling.CreatedBy IsNot Nothing Then        
            valueCreatedBy = p_creditceiling.CreatedBy
        Else       
            valueCreatedBy = DBNull.Value       
        End If        
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, valueCreatedBy)

        Dim valueCreatedOn As Object
        ' The AndAlso guard reads .Value only after the Nothing check, so a missing date never
        ' throws here; a date equal to DateTime.MinValue is sent as NULL.
        If p_creditceiling.CreatedOn IsNot Nothing AndAlso p_creditceiling.CreatedOn.Value <> DateTime.MinValue Then        
            valueCreatedOn = p_creditceiling.CreatedOn
        Else       
            valueCreatedOn = DBNull.Value       
        End If        
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, valueCreatedOn)

        Dim valueLastModifiedBy As Object
        If p_creditceiling.LastModifiedBy IsNot Nothing Then        
            valueLastModifiedBy = p_creditceiling.LastModifiedBy
        Else       
            valueLastModifiedBy = DBNull.Value       
        End If        
        db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, valueLastModifiedBy)

        Dim valueLastModifiedOn As Object
        If p_creditceiling.LastModifiedOn IsNot Nothing AndAlso p_creditceiling.LastModifiedOn.Value <> DateTime.MinValue Then        
            valueLastModifiedOn = p_creditceiling.LastModifiedOn
        Else       
            valueLastModifiedOn = DBNull.Value       
        End If        
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, valueLastModifiedOn)
        
        Try
            
            If transaction Is Nothing Then                
                ' ExecuteScalar returns the scope_identity result as an Object, and it is
                ' converted to Int32 on assignment; a value that does not fit in Int32 would throw
                ' here instead of returning.
                CreditCeilingId = db.ExecuteScalar(command)
            Else            
                CreditCeilingId = db.ExecuteScalar(command, transaction)           
            End If
            
        Catch ex As Exception
            
            Throw ex
        Finally
            ' The connection is closed only when the method runs without a transaction and the
            ' command still holds an open connection. With a transaction, the connection belongs
            ' to the caller, who still needs it to commit or roll back.
            If transaction Is Nothing Then
                If (command.Connection IsNot Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
        
    End Sub
    
#End Region

#Region " Update "

    ''' <summary>
    ''' Overloads without criteria update by key, so p_creditceiling.CreditCeilingId must identify
    ''' the row; every overload returns the number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal p_creditceiling As p_CreditCeiling) As Int32
        
        Return Update(p_creditceiling, Nothing, Nothing, String.Empty)
        
    End Function

    Public Shared Function Update(ByVal p_creditceiling As p_CreditCeiling, ByVal transaction As DbTransaction) As Int32
        
        Return Update(p_creditceiling, Nothing, transaction, String.Empty)
        
    End Function
    
    Public Shared Function Update(ByVal p_creditceiling As p_CreditCeiling, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        
        Return Update(p_creditceiling, Nothing, transaction, connectionStringName)
        
    End Function
    
    ''' <summary>
    ''' With criteria, the text becomes the WHERE clause word for word and CreditCeilingId is
    ''' ignored, so the set values of one object can be written to many rows at once.
    ''' </summary>
    Public Shared Function Update(ByVal p_creditceiling As p_CreditCeiling, ByVal criteria As String) As Int32

        Return Update(p_creditceiling, criteria, Nothing, String.Empty)
        
    End Function
    
    Public Shared Function Update(ByVal p_creditceiling As p_CreditCeiling, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        
        Return Update(p_creditceiling, criteria, Nothing, connectionStringName)
        
    End Function
    
    Public Shared Function Update(ByVal p_creditceiling As p_CreditCeiling, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        
        Return Update(p_creditceiling, criteria, transaction, String.Empty)
        
    End Function
    
    ''' <summary>
    ''' Builds a partial update. The set list and the parameter list are driven by the same IsNot
    ''' Nothing checks, so a placeholder appears in the SQL exactly when its parameter is added. If
    ''' one block changes without the other, a placeholder is left unbound or a parameter has
    ''' nothing to fill.
    ''' </summary>
    Public Shared Function Update(ByVal p_creditceiling As p_CreditCeiling, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Dim db As Database
        
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim sqlQuery As New StringBuilder

        ' Only properties that are not Nothing become set clauses. If every property is Nothing,
        ' the set list is empty, no statement is sent and 0 is returned.
        If p_creditceiling.TargetMarketId IsNot Nothing Then
            ' A separator is added only once the builder already holds a clause, so the set list
            ' never starts with a comma.
            If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("TargetMarketId = {0}", db.BuildParameterName("TargetMarketId"))
        End If
        
        If p_creditceiling.Amount IsNot Nothing Then
            If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If
        
        If p_creditceiling.Remarks IsNot Nothing Then
            If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        
        If p_creditceiling.Status IsNot Nothing Then
            If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If
        
        If p_creditceiling.CreatedBy IsNot Nothing Then
            If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        
        If p_creditceiling.CreatedOn IsNot Nothing Then
            If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        
        If p_creditceiling.LastModifiedBy IsNot Nothing Then
            If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        
        If p_creditceiling.LastModifiedOn IsNot Nothing Then
            If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' Worked example with a provider whose parameter names start with @: with only Amount and
        ' Status set and no criteria, the text becomes "update p_CreditCeiling set Amount =
        ' @Amount, Status = @Status  where CreditCeilingId = @CreditCeilingId".
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  CreditCeilingId = {0}", db.BuildParameterName("CreditCeilingId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        ' The UPDATE prefix goes in at position 0 last, because the separator checks and the
        ' length test above rely on the builder holding nothing but set clauses.
        sqlQuery.Insert(0, "update p_CreditCeiling set ")

        command = db.GetSqlStringCommand(sqlQuery.ToString())

        ' Nothing leaves a column out of the statement, so the only way to clear a column here is
        ' a MinValue sentinel. For example, TargetMarketId = Int32.MinValue writes NULL, while 0
        ' writes 0.
        If p_creditceiling.TargetMarketId IsNot Nothing Then
            If (p_creditceiling.TargetMarketId = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("TargetMarketId"), DbType.Int32, DBNull.Value)            
            Else               
                db.AddInParameter(command, db.BuildParameterName("TargetMarketId"), DbType.Int32, p_creditceiling.TargetMarketId)            
            End If       
        End If
        
        If p_creditceiling.Amount IsNot Nothing Then
            If (p_creditceiling.Amount = Decimal.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)            
            Else               
                db.AddInParameter(command, db.BuildParameterName("Amount"), DbType.Decimal, p_creditceiling.Amount)            
            End If       
        End If
        
        ' Remarks has no sentinel, so this method can set it to an empty string but can never
        ' clear it to NULL.
        If p_creditceiling.Remarks IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, p_creditceiling.Remarks)
        End If
        
        If p_creditceiling.Status IsNot Nothing Then
            If (p_creditceiling.Status = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)            
            Else               
                db.AddInParameter(command, db.BuildParameterName("Status"), DbType.Int32, p_creditceiling.Status)            
            End If       
        End If
        
        If p_creditceiling.CreatedBy IsNot Nothing Then
            If (p_creditceiling.CreatedBy = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)            
            Else               
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, p_creditceiling.CreatedBy)            
            End If       
        End If
        
        If p_creditceiling.CreatedOn IsNot Nothing Then
            If (p_creditceiling.CreatedOn = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)            
            Else               
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_creditceiling.CreatedOn)            
            End If       
        End If
        
        If p_creditceiling.LastModifiedBy IsNot Nothing Then
            If (p_creditceiling.LastModifiedBy = Int32.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)            
            Else               
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_creditceiling.LastModifiedBy)            
            End If       
        End If
        
        If p_creditceiling.LastModifiedOn IsNot Nothing Then
            If (p_creditceiling.LastModifiedOn = DateTime.MinValue) Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)            
            Else               
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_creditceiling.LastModifiedOn)            
            End If       
        End If
        
        ' The key parameter is bound only for the keyed WHERE form; with criteria there is no
        ' matching placeholder, so none is added.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("CreditCeilingId"), DbType.Int32, p_creditceiling.CreditCeilingId)
        End If

        Try

            If transaction Is Nothing Then
                ' Returns the row count reported by the provider; 0 means no row matched the key
                ' or the criteria.
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If

        Catch ex As Exception

            Throw ex
        Finally
            ' Same connection rule as in Insert: only a connection opened for this call is closed,
            ' and a caller's transaction keeps its connection.
            If transaction Is Nothing Then
                If (command.Connection IsNot Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
        
    End Function
    
#End Region

#Region " Delete "

    ''' <summary>
    ''' Deletes by the object's CreditCeilingId, so the object must not be Nothing because its key
    ''' is read.
    ''' </summary>
    Public Shared Function Delete(ByVal p_creditceiling As p_CreditCeiling) As Int32

        Return Delete(p_creditceiling, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal p_creditceiling As p_CreditCeiling, ByVal transaction As DbTransaction) As Int32

        Return Delete(p_creditceiling, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal p_creditceiling As p_CreditCeiling, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Return Delete(p_creditceiling, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' The criteria-only overloads pass Nothing for the object, so criteria must not be empty. With
    ''' empty criteria, the full method would read the key from Nothing and throw.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Int32

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function
    
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function
    
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function
    
    ''' <summary>
    ''' Builds "delete from p_CreditCeiling" followed by either a WHERE on the key or the caller's
    ''' criteria text word for word. Every path adds a WHERE clause, but criteria such as "1 = 1"
    ''' would still match every row.
    ''' </summary>
    Public Shared Function Delete(ByVal p_creditceiling As p_CreditCeiling, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Dim db As Database
        
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand
        Dim sqlQuery As New StringBuilder

        sqlQuery.AppendFormat("delete from p_CreditCeiling")
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where CreditCeilingId =  {0}", db.BuildParameterName("CreditCeilingId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        command = db.GetSqlStringCommand(sqlQuery.ToString())

        ' Binds the key only for the keyed form, matching the placeholder choice made above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("CreditCeilingId"), DbType.Int32, p_creditceiling.CreditCeilingId)
        End If

        Try

            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If

        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing Then
                If (command.Connection IsNot Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region " Retrieve "

    ''' <summary>
    ''' Appends criteria as raw SQL after WHERE, so callers must use p_CreditCeiling column names
    ''' and literals written for the target database; empty criteria returns every row.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_CreditCeiling)

        Dim db As Database

        Dim sqlQuery As String

        sqlQuery = "select * from p_CreditCeiling"

        If (Not (String.IsNullOrEmpty(criteria))) Then
            sqlQuery = sqlQuery & " where " & criteria
        End If

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' The reader goes to BuildList inside the Try so that Finally closes it even if
            ' mapping a row throws part way through.
            dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (dataReader IsNot Nothing) Then
                If (Not (dataReader.IsClosed)) Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of p_CreditCeiling)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_CreditCeiling)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Formats the integer key into criteria such as "CreditCeilingId = 42" and returns the first
    ''' match, or Nothing when no row exists. Retrieve returns an empty list rather than Nothing, so
    ''' reading Count is always possible.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal creditceilingid As Int32, ByVal connectionStringName As String) As p_CreditCeiling

        Dim p_creditceilings As List(Of p_CreditCeiling) = Retrieve(String.Format("CreditCeilingId = {0}", creditceilingid), connectionStringName)

        If p_creditceilings.Count = 0 Then
            Return Nothing
        End If

        Return p_creditceilings(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal creditceilingid As Int32) As p_CreditCeiling

        Return RetrieveByKey(creditceilingid, String.Empty)

    End Function

    ''' <summary>
    ''' Maps each reader row to a new p_CreditCeiling by column name, so the query must return every
    ''' column read here. A NULL column leaves the property at the value a new object already has.
    ''' Values are assigned from Object by implicit conversion, so a column type that cannot convert
    ''' to the property type throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_CreditCeiling)

        Dim p_creditceilings As New List(Of p_CreditCeiling)
        Dim creditCeiling As p_CreditCeiling

        While dataReader.Read
            creditCeiling = New p_CreditCeiling()
            If (Not (IsDBNull(dataReader("CreditCeilingId")))) Then
                creditCeiling.CreditCeilingId = dataReader("CreditCeilingId")
            End If
            If (Not (IsDBNull(dataReader("TargetMarketId")))) Then
                creditCeiling.TargetMarketId = dataReader("TargetMarketId")
            End If
            If (Not (IsDBNull(dataReader("Amount")))) Then
                creditCeiling.Amount = dataReader("Amount")
            End If
            If (Not (IsDBNull(dataReader("Remarks")))) Then
                creditCeiling.Remarks = dataReader("Remarks")
            End If
            If (Not (IsDBNull(dataReader("Status")))) Then
                creditCeiling.Status = dataReader("Status")
            End If
            If (Not (IsDBNull(dataReader("CreatedBy")))) Then
                creditCeiling.CreatedBy = dataReader("CreatedBy")
            End If
            If (Not (IsDBNull(dataReader("CreatedOn")))) Then
                creditCeiling.CreatedOn = dataReader("CreatedOn")
            End If
            If (Not (IsDBNull(dataReader("LastModifiedBy")))) Then
                creditCeiling.LastModifiedBy = dataReader("LastModifiedBy")
            End If
            If (Not (IsDBNull(dataReader("LastModifiedOn")))) Then
                creditCeiling.LastModifiedOn = dataReader("LastModifiedOn")
            End If


            p_creditceilings.Add(creditCeiling)
        End While

        Return p_creditceilings

    End Function

#End Region

#Region " To Data Table "

    ''' <summary>
    ''' Copies a DataTable into objects by reflecting over the public properties of p_CreditCeiling
    ''' and reading the column with the same name from each row. Every property needs a matching
    ''' column, or the row indexer throws. Zero rows gives Nothing rather than an empty list, unlike
    ''' Retrieve.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_CreditCeiling)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim p_creditceilings As New List(Of p_CreditCeiling)
        Dim creditCeiling As p_CreditCeiling = New p_CreditCeiling()
        ' Reads the property metadata once from a throwaway instance and reuses it for every row.
        Dim props As System.Reflection.PropertyInfo() = creditCeiling.[GetType]().GetProperties()

        For Each dr As DataRow In dt.Rows

            creditCeiling = New p_CreditCeiling()

            For Each [property] As System.Reflection.PropertyInfo In props
                ' DBNull becomes Nothing, which a nullable or reference property can hold.
                If dr([property].Name) Is DBNull.Value Then
                    [property].SetValue(creditCeiling, Nothing, Nothing)
                Else
                    [property].SetValue(creditCeiling, dr([property].Name), Nothing)
                End If
            Next
            p_creditceilings.Add(creditCeiling)
        Next

        creditCeiling = Nothing
        props = Nothing

        Return p_creditceilings

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first element's runtime type
    ''' and one row per element. An empty list gives Nothing, so callers must check the result
    ''' before using the table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_creditceilingList As List(Of p_CreditCeiling)) As DataTable

        If p_creditceilingList.Count = 0 Then
            Return Nothing
        End If

        Dim props As System.Reflection.PropertyInfo() = p_creditceilingList(0).[GetType]().GetProperties()
        Dim table As DataTable = New DataTable()

        Dim index As Integer = 0
        While (index < props.Length)
            ' A DataColumn cannot take a Nullable type, so generic property types are unwrapped
            ' through their type name. Nullable(Of Int32) prints as
            ' "System.Nullable`1[System.Int32]". The substring from "[" is "[System.Int32]", and
            ' removing the brackets leaves "System.Int32", which Type.GetType resolves without
            ' case sensitivity and without throwing.
            If props(index).PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn(props(index).Name, Type.GetType(props(index).PropertyType.ToString.Substring(props(index).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn(props(index).Name, props(index).PropertyType))
            End If
            index += 1
        End While

        Dim row As DataRow

        index = 0
        While (index < p_creditceilingList.Count)
            Dim creditCeiling As p_CreditCeiling = p_creditceilingList(index)
            row = table.NewRow()
            Dim propertyIndex As Integer = 0
            While (propertyIndex < props.Length)
                Dim [property] As System.Reflection.PropertyInfo = props(propertyIndex)
                ' Nothing is stored as DBNull, the DataTable form of a missing value; each
                ' property value is read twice, once for the test and once to store it.
                If [property].GetValue(creditCeiling, Nothing) Is Nothing Then
                    row([property].Name) = DBNull.Value
                Else
                    row([property].Name) = [property].GetValue(creditCeiling, Nothing)
                End If
                propertyIndex += 1
            End While
            table.Rows.Add(row)
            index += 1
        End While

        row = Nothing
        props = Nothing

        Return table

    End Function

#End Region

End Class
End Namespace
