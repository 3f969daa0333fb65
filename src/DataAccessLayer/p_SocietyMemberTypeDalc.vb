Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class p_SocietyMemberTypeDalc


#Region "Insert Methods"


    ''' <summary>
    ''' Every Insert overload forwards to the four-argument Insert below. Overloads without a ByRef
    ''' id parameter pass a local variable and throw away the identity value the database returns.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_societymembertype As p_SocietyMemberType)
		Dim SocietyMemberTypeId As Integer = 0

        ' Nothing as the transaction and an empty connection string name select the configured
        ' default connection string. The command then runs on a connection of its own rather than
        ' inside a caller's unit of work.
        Insert(p_societymembertype, Nothing, String.Empty,SocietyMemberTypeId)

    End Sub

    Public Shared Sub Insert(ByVal p_societymembertype As p_SocietyMemberType, ByVal connectionStringName As String)
		Dim SocietyMemberTypeId As Integer = 0

        Insert(p_societymembertype, Nothing, connectionStringName,SocietyMemberTypeId)

    End Sub

    ''' <summary>
    ''' Use this overload when the caller needs the new key. The ByRef argument is overwritten with
    ''' the identity value the insert produces.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_societymembertype As p_SocietyMemberType, ByRef SocietyMemberTypeId As Integer)

		Insert(p_societymembertype, Nothing, String.Empty,SocietyMemberTypeId)

    End Sub

    Public Shared Sub Insert(ByVal p_societymembertype As p_SocietyMemberType, ByVal connectionStringName As String, ByRef SocietyMemberTypeId As Integer)

		Insert(p_societymembertype, Nothing, connectionStringName ,SocietyMemberTypeId)

    End Sub

    ''' <summary>
    ''' With a transaction, the insert runs on the transaction's connection. The connection is left
    ''' open so the caller can commit or roll back.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_societymembertype As p_SocietyMemberType, ByVal transaction As DbTransaction, ByRef SocietyMemberTypeId As Integer)

		Insert(p_societymembertype, transaction, String.Empty,SocietyMemberTypeId)

	End Sub

    Public Shared Sub Insert(ByVal p_societymembertype As p_SocietyMemberType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim SocietyMemberTypeId As Integer = 0

        Insert(p_societymembertype, transaction, connectionStringName,SocietyMemberTypeId)

    End Sub


	Public Shared Sub Insert(ByVal p_societymembertype As p_SocietyMemberType, ByVal transaction As DbTransaction)

		Dim SocietyMemberTypeId As Integer = 0
        Insert(p_societymembertype, transaction, String.Empty,SocietyMemberTypeId)

    End Sub 


    ''' <summary>
    ''' Builds one parameterised INSERT for all nine data columns, with a trailing SELECT that
    ''' returns the new identity. It binds a parameter for each column, runs the batch with
    ''' ExecuteScalar and writes the result into SocietyMemberTypeId. The connection comes from the
    ''' named connection string, or from the configured default when no name is given.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_societymembertype As p_SocietyMemberType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SocietyMemberTypeId As Integer)

        Dim db As Database

        ' A Nothing or empty name falls back to the configured default connection string name, as
        ' in every other method here.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim val As Object

        Dim sql As New StringBuilder()

        sql.Append("insert into p_SocietyMemberType(")
        ' SocietyMemberTypeId is absent from this list because the database assigns it. The order
        ' of these columns must match the order of the placeholders appended below.
        sql.Append("[Code], [Name], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so the same name is used both
        ' as the placeholder in the SQL text and as the key when the parameter is added.
        sql.AppendFormat("{0}", (db.BuildParameterName("Code")))
        sql.AppendFormat(", {0}", (db.BuildParameterName("Name")))
        sql.AppendFormat(", {0}", (db.BuildParameterName("SeqNo")))
        sql.AppendFormat(", {0}", (db.BuildParameterName("Remarks")))
        sql.AppendFormat(", {0}", (db.BuildParameterName("Status")))
        sql.AppendFormat(", {0}", (db.BuildParameterName("CreatedBy")))
        sql.AppendFormat(", {0}", (db.BuildParameterName("CreatedOn")))
        sql.AppendFormat(", {0}", (db.BuildParameterName("LastModifiedBy")))
        sql.AppendFormat(", {0}", (db.BuildParameterName("LastModifiedOn")))
        sql.Append(")")
        ' scope_identity() returns the identity value generated by this INSERT in the same scope.
        ' That value becomes the scalar result, which ties the statement to SQL Server.
        sql.Append(" select scope_identity()")
        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Every column is always bound, unlike in Update. A missing reference value is sent as
        ' DBNull, so the column is stored as NULL instead of the parameter being left without a
        ' value.
        If Not p_societymembertype.Code Is Nothing Then
            val = p_societymembertype.Code
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, val)
        If Not p_societymembertype.Name Is Nothing Then
            val = p_societymembertype.Name
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, val)
        ' Nullable integers without a value become NULL. The boxed Nullable that is passed
        ' otherwise carries the underlying Int32.
        If p_societymembertype.SeqNo.HasValue Then
            val = p_societymembertype.SeqNo
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("SeqNo"), DbType.Int32, val)
        If Not p_societymembertype.Remarks Is Nothing Then
            val = p_societymembertype.Remarks
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, val)
        If p_societymembertype.Status.HasValue Then
            val = p_societymembertype.Status
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, val)
        If p_societymembertype.CreatedBy.HasValue Then
            val = p_societymembertype.CreatedBy
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
        ' DateTime.MinValue is treated like "no value" and stored as NULL. For example, CreatedOn
        ' = DateTime.MinValue inserts NULL, while CreatedOn = Nothing does the same.
        If p_societymembertype.CreatedOn.HasValue AndAlso p_societymembertype.CreatedOn.Value <> DateTime.MinValue Then
            val = p_societymembertype.CreatedOn
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
        If p_societymembertype.LastModifiedBy.HasValue Then
            val = p_societymembertype.LastModifiedBy
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
        If p_societymembertype.LastModifiedOn.HasValue AndAlso p_societymembertype.LastModifiedOn.Value <> DateTime.MinValue Then
            val = p_societymembertype.LastModifiedOn
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)

        ' ExecuteScalar returns the first column of the first row, which is the scope_identity()
        ' value. That value is numeric, so CInt converts it to Integer for the ByRef result.
        Try
            If transaction Is Nothing Then
			    SocietyMemberTypeId = CInt(db.ExecuteScalar(cmd))
            Else
			    SocietyMemberTypeId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied. With a transaction,
            ' the connection belongs to the caller and must stay open until commit or rollback.
            ' The state check skips connections that are already closed or not attached.
            If transaction Is Nothing Then
                If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

	End Sub


#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Overloads without criteria pass Nothing, so the main Update matches the row by the object's
    ''' SocietyMemberTypeId.
    ''' </summary>
    Public Shared Function Update(ByVal p_societymembertype As p_SocietyMemberType) As Integer

        Update = Update(p_societymembertype, Nothing,Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal p_societymembertype As p_SocietyMemberType, ByVal transaction As DbTransaction) As Integer

        Update = Update(p_societymembertype, Nothing,transaction, String.Empty)

    End Function

   Public Shared Function Update(ByVal p_societymembertype As p_SocietyMemberType,ByVal transaction As DbTransaction, ByVal  connectionStringName As String) As Integer

        Update = Update(p_societymembertype, Nothing,transaction, connectionStringName)


    End Function

    ''' <summary>
    ''' Criteria overloads pass the string through unchanged. It is appended verbatim after "where"
    ''' in the UPDATE, and the key parameter is then not used.
    ''' </summary>
    Public Shared Function Update(ByVal p_societymembertype As p_SocietyMemberType, ByVal criteria As String) As Integer

        Update = Update(p_societymembertype, criteria, Nothing, String.Empty)

    End Function

   Public Shared Function Update(ByVal p_societymembertype As p_SocietyMemberType, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Update = Update(p_societymembertype, criteria,Nothing, connectionStringName)

    End Function
   
    Public Shared Function Update(ByVal p_societymembertype As p_SocietyMemberType, ByVal criteria As String,ByVal transaction As DbTransaction) As Integer

        Update = Update(p_societymembertype, criteria,transaction, String.Empty)

    End Function

'/// <Summary>
'/// first parameter is p_societymembertype along with property values that will be used as fields to update 
'/// and their values and second parameter is criteria string 
'/// </Summary>
'/// <remarks>
'/// usage of Update 
'/// if you want to update Name and Code of p_societymembertype then call like 
'/// p_societymembertypeDalc.Update(new p_societymembertype (){Name="Any Name",Code="Any Code"},"p_societymembertypeId=2")
'/// but it is not best practice because by parameter u r not sure about field which you are updating 
'/// </remarks>

     Public Shared Function Update(ByVal p_societymembertype As p_SocietyMemberType, ByVal criteria As String,ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Builds a partial UPDATE that sets only the columns whose property holds a value. Nothing
        ' means "leave unchanged", and a MinValue sentinel means "set to NULL". The statement is
        ' then run and the number of affected rows is returned. The SET list and the parameter
        ' list are built in two separate passes whose conditions must stay in step.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
         Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim cols As New StringBuilder

        ' Each block adds a "Column = @Column" pair, with a comma only when text is already
        ' present. For example, with only Name and Status set, cols becomes "Name = @Name, Status
        ' = @Status".
        If (Not p_societymembertype.Code Is Nothing) Then
            If Not String.IsNullOrEmpty(cols.ToString) Then
                cols.Append(", ")
            End If
            cols.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If

        If (Not p_societymembertype.Name Is Nothing) Then
            If Not String.IsNullOrEmpty(cols.ToString) Then
                cols.Append(", ")
            End If
            cols.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If

        If p_societymembertype.SeqNo.HasValue Then
            If Not String.IsNullOrEmpty(cols.ToString) Then
                cols.Append(", ")
            End If
            cols.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
        End If

        If (Not p_societymembertype.Remarks Is Nothing) Then
            If Not String.IsNullOrEmpty(cols.ToString) Then
                cols.Append(", ")
            End If
            cols.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If p_societymembertype.Status.HasValue Then
            If Not String.IsNullOrEmpty(cols.ToString) Then
                cols.Append(", ")
            End If
            cols.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If

        If p_societymembertype.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(cols.ToString) Then
                cols.Append(", ")
            End If
            cols.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' Unlike Insert, a DateTime.MinValue date still produces a SET clause here. The parameter
        ' pass below turns that value into DBNull, so MinValue clears the column.
        If p_societymembertype.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(cols.ToString) Then
                cols.Append(", ")
            End If
            cols.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If p_societymembertype.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(cols.ToString) Then
                cols.Append(", ")
            End If
            cols.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If p_societymembertype.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(cols.ToString) Then
                cols.Append(", ")
            End If
            cols.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

		' When no property carries a value there is nothing to set. The method returns 0 rows
		' affected without sending any command.
		If cols.Length = 0 Then
			Return 0
		End If

		' Without criteria, the row is located by primary key. The matching SocietyMemberTypeId
		' parameter is bound further down under the same condition.
		If String.IsNullOrEmpty(criteria) Then
			cols.AppendFormat("  where  SocietyMemberTypeId = {0}", db.BuildParameterName("SocietyMemberTypeId"))
		Else
			cols.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted at position 0 only after the SET list and WHERE
        ' clause are known.
        cols.Insert(0, "update p_SocietyMemberType set ")

        cmd = db.GetSqlStringCommand(cols.ToString)

   
        ' These conditions mirror the SET-clause pass above, so each placeholder in the SQL text
        ' gets exactly one parameter. Adding a column requires changing both passes.
        If Not (p_societymembertype.Code Is Nothing) Then
            db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, p_societymembertype.Code)
        End If

        If Not (p_societymembertype.Name Is Nothing) Then
            db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, p_societymembertype.Name)
        End If

        If Not (p_societymembertype.SeqNo Is Nothing) Then
            ' Integer.MinValue is the sentinel for writing NULL, because Nothing already means "do
            ' not touch this column". For example, SeqNo = Integer.MinValue yields "SeqNo =
            ' @SeqNo" bound to DBNull.
            If p_societymembertype.SeqNo = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("SeqNo"), DbType.Int32, p_societymembertype.SeqNo)
            End If
        End If

        If Not (p_societymembertype.Remarks Is Nothing) Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_societymembertype.Remarks)
        End If

        If Not (p_societymembertype.Status Is Nothing) Then
            If p_societymembertype.Status = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, p_societymembertype.Status)
            End If
        End If

        If Not (p_societymembertype.CreatedBy Is Nothing) Then
            If p_societymembertype.CreatedBy = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_societymembertype.CreatedBy)
            End If
        End If

        ' For dates, DateTime.MinValue plays the same role: a CreatedOn of MinValue sets the
        ' stored date to NULL.
        If Not (p_societymembertype.CreatedOn Is Nothing) Then
            If p_societymembertype.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_societymembertype.CreatedOn)
            End If
        End If

        If Not (p_societymembertype.LastModifiedBy Is Nothing) Then
            If p_societymembertype.LastModifiedBy = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_societymembertype.LastModifiedBy)
            End If
        End If

        If Not (p_societymembertype.LastModifiedOn Is Nothing) Then
            If p_societymembertype.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_societymembertype.LastModifiedOn)
            End If
        End If
        ' The key parameter is bound only when the key-based WHERE clause was generated. Caller
        ' criteria never reference it.
        If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("SocietyMemberTypeId"), DbType.Int32, p_societymembertype.SocietyMemberTypeId)
        End If

        Try

            ' ExecuteNonQuery returns the number of affected rows. A result of 0 means no row
            ' matched the key or the criteria.
            If transaction Is Nothing Then
                Update = db.ExecuteNonQuery(cmd)
            Else
                Update = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As System.Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when this method owns it, that is, when
            ' no transaction was given.
            If transaction Is Nothing Then
                If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Function


#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Object-based overloads delete the single row whose key equals the object's
    ''' SocietyMemberTypeId. The object must therefore be non-Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal p_societymembertype As p_SocietyMemberType) As Integer

        Delete = Delete(p_societymembertype, Nothing,Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal p_societymembertype As p_SocietyMemberType,ByVal transaction As DbTransaction) As Integer

        Delete = Delete(p_societymembertype, Nothing,transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal p_societymembertype As p_SocietyMemberType,ByVal transaction As DbTransaction, ByVal  connectionStringName As String) As Integer

        Delete = Delete(p_societymembertype, Nothing,transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Criteria-only overloads pass Nothing for the object. The criteria must therefore be
    ''' non-empty, since an empty criteria makes the main Delete read the key from that object.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Delete = Delete(Nothing, criteria,Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Delete = Delete(Nothing, criteria, Nothing,connectionStringName)

    End Function


    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Issues one DELETE, either by primary key taken from the object or by a caller-supplied WHERE
    ''' fragment, and returns the number of rows removed. Connection choice and closing follow the
    ''' same rules as Insert and Update.
    ''' </summary>
    Public Shared Function Delete(ByVal p_societymembertype As p_SocietyMemberType, ByVal criteria As String,ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
         Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sql As New StringBuilder

        sql.AppendFormat("delete from p_SocietyMemberType")

        ' Empty criteria means delete by key. Otherwise the criteria text becomes the whole WHERE
        ' clause exactly as given.
        If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat(" where SocietyMemberTypeId =  {0}", db.BuildParameterName("SocietyMemberTypeId"))
        Else
			sql.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sql.ToString)

        ' The key parameter is bound only for the key-based WHERE clause. This is the one place
        ' where the object is dereferenced.
        If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("SocietyMemberTypeId"), DbType.Int32, p_societymembertype.SocietyMemberTypeId)
        End If

        Try

            ' The return value is the affected-row count, for example 1 for a key match and 0 when
            ' the key does not exist.
            If transaction Is Nothing Then
                Delete = db.ExecuteNonQuery(cmd)
            Else
                Delete = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As System.Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Select Methods"

    ''' <summary>
    ''' Selects every column of p_SocietyMemberType, optionally filtered by a raw WHERE fragment,
    ''' and maps each row through BuildList. BuildList reads the reader to the end before Return
    ''' completes, so closing the reader in Finally does not lose data.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_SocietyMemberType)

        Dim sql As String
        Dim db As Database
        Dim myDataReader As DbDataReader

        sql = "select * from p_SocietyMemberType"
        ' An empty criteria returns every row in the table.
        If Not (String.IsNullOrEmpty(criteria)) Then
            sql = sql & " where " & criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
         Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        myDataReader = Nothing
        Try
            ' The reader is created without a DbCommand object, so Finally has no connection to
            ' close directly. It only closes the reader if the reader is still open.
            myDataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(myDataReader)
        Catch ex As System.Exception
            Throw ex
        Finally
            If myDataReader IsNot Nothing AndAlso Not myDataReader.IsClosed Then
                myDataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns all rows from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of p_SocietyMemberType)

        Retrieve = Retrieve(String.Empty, String.Empty)

    End Function


    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_SocietyMemberType)

        Retrieve = Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' The integer key is formatted straight into the criteria text, for example
    ''' "SocietyMemberTypeId = 5". The result is Nothing when no row matches, and the first row
    ''' otherwise.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal societymembertypeid As Integer, ByVal connectionStringName As String) As p_SocietyMemberType

        Dim objectList As List(Of p_SocietyMemberType)
        objectList = Retrieve(String.Format("SocietyMemberTypeId = {0}", societymembertypeid), connectionStringName)
        If objectList.Count = 0 Then Return Nothing

        Return objectList.Item(0)

    End Function

    ''' <summary>
    ''' Looks up by key using the default connection string.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal societymembertypeid As Integer) As p_SocietyMemberType


		RetrieveByKey = RetrieveByKey(societymembertypeid, String.Empty)

    End Function

    ''' <summary>
    ''' Maps each reader row into a new p_SocietyMemberType by column name. Each named column must
    ''' be present in the result set. A DBNull value leaves that property at the value a freshly
    ''' constructed object has.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_SocietyMemberType)

        Dim objectList As New List(Of p_SocietyMemberType)
        Dim obj As p_SocietyMemberType

        ' Read() advances one row at a time and returns False after the last row. An empty result
        ' therefore yields an empty list, not Nothing.
        While dataReader.Read()
            obj = New p_SocietyMemberType
            If Not IsDBNull(dataReader.Item("SocietyMemberTypeId")) Then
                obj.SocietyMemberTypeId = CInt(dataReader.Item("SocietyMemberTypeId"))
            End If  
            If Not IsDBNull(dataReader.Item("Code")) Then
                obj.Code = CStr(dataReader.Item("Code"))
            End If  
            If Not IsDBNull(dataReader.Item("Name")) Then
                obj.Name = CStr(dataReader.Item("Name"))
            End If  
            If Not IsDBNull(dataReader.Item("SeqNo")) Then
                obj.SeqNo = CInt(dataReader.Item("SeqNo"))
            End If  
            If Not IsDBNull(dataReader.Item("Remarks")) Then
                obj.Remarks = CStr(dataReader.Item("Remarks"))
            End If  
            If Not IsDBNull(dataReader.Item("Status")) Then
                obj.Status = CInt(dataReader.Item("Status"))
            End If  
            If Not IsDBNull(dataReader.Item("CreatedBy")) Then
                obj.CreatedBy = CInt(dataReader.Item("CreatedBy"))
            End If  
            If Not IsDBNull(dataReader.Item("CreatedOn")) Then
                ' CDate converts the provider's date value. CInt and CStr do the same for the
                ' integer and text columns above.
                obj.CreatedOn = CDate(dataReader.Item("CreatedOn"))
            End If  
            If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
                obj.LastModifiedBy = CInt(dataReader.Item("LastModifiedBy"))
            End If  
            If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
                obj.LastModifiedOn = CDate(dataReader.Item("LastModifiedOn"))
            End If  
            objectList.Add(obj)
        End While

        BuildList = objectList

    End Function

#End Region 

#Region " To Data Table "

    ''' <summary>
    ''' Copies each DataTable row into a new object by matching every public property name of
    ''' p_SocietyMemberType to a column of the same name. Unlike Retrieve, a table with no rows
    ''' returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_SocietyMemberType)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim p_societymembertypeList As New List(Of p_SocietyMemberType)
        ' This first instance only supplies the Type for reflection. A new instance is created for
        ' every row.
        Dim p_societymembertype As New p_SocietyMemberType
        Dim objType As Type = p_societymembertype.GetType
        Dim arrField() As PropertyInfo = objType.GetProperties
        Dim dr As DataRow
        Dim n As Integer
        Dim myPropertyInfo As PropertyInfo

        For n = 0 To dt.Rows.Count - 1
            dr = dt.Rows(n)
            p_societymembertype = New p_SocietyMemberType
            For Each myPropertyInfo In arrField
                ' The row indexer looks columns up by name, so the table needs a column for every
                ' public property, and a missing column raises an exception. DBNull becomes
                ' Nothing.
                If dr(myPropertyInfo.Name) Is DBNull.Value Then
                    myPropertyInfo.SetValue(p_societymembertype, Nothing, Nothing)
                Else
                    ' SetValue needs a column value that is assignable to the property type. For a
                    ' nullable property, a boxed Int32 or DateTime is accepted.
                    myPropertyInfo.SetValue(p_societymembertype, dr(myPropertyInfo.Name), Nothing)
                End If
            Next
            p_societymembertypeList.Add(p_societymembertype)
        Next
        p_societymembertype = Nothing
        arrField = Nothing

        Return p_societymembertypeList

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property, typed from the first item, then adds
    ''' one row per list item. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_societymembertypeList As List(Of p_SocietyMemberType)) As DataTable

        If p_societymembertypeList.Count = 0 Then
            Return Nothing
        End If

        Dim objType As Type = p_societymembertypeList.Item(0).GetType
        Dim arrField() As PropertyInfo = objType.GetProperties
        Dim dt As New DataTable
        Dim myPropertyInfo As PropertyInfo
        Dim i As Integer = 0
        While (i < arrField.Length)
            myPropertyInfo = CType(arrField(i), PropertyInfo)

            ' DataColumn does not accept Nullable types, so the inner type name is cut out of the
            ' type's string form. For example, "System.Nullable`1[System.Int32]" becomes
            ' "[System.Int32]" after Substring and "System.Int32" after the bracket Replace calls.
            ' Type.GetType is then called with throwOnError False and ignoreCase True.
            If myPropertyInfo.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(myPropertyInfo.Name, Type.GetType(myPropertyInfo.PropertyType.ToString.Substring(myPropertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(myPropertyInfo.Name, myPropertyInfo.PropertyType))
            End If

            i += 1
        End While

        Dim row As DataRow
        Dim p_societymembertype As p_SocietyMemberType

        i = 0
        While i < p_societymembertypeList.Count
            p_societymembertype = CType(p_societymembertypeList(i), p_SocietyMemberType)
            row = dt.NewRow()
            For Each myPropertyInfo In arrField
                ' A DataRow stores missing values as DBNull rather than Nothing, so a Nothing
                ' property is written as DBNull. Otherwise the property value is read and stored
                ' as is.
                If myPropertyInfo.GetValue(p_societymembertype, Nothing) Is Nothing Then
                    row(myPropertyInfo.Name) = DBNull.Value
                Else
                    row(myPropertyInfo.Name) = myPropertyInfo.GetValue(p_societymembertype, Nothing)
                End If

            Next
            ' The row joins the table only after all of its columns are filled, so every row added
            ' matches the column schema built above.
            dt.Rows.Add(row)
            i += 1
        End While
        row = Nothing
        arrField = Nothing
        Return dt

    End Function

#End Region

End Class
End Namespace
