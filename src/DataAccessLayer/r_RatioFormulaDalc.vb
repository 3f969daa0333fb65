Imports Pelravia.Bank.Model
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
Public Class r_RatioFormulaDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Inserts a record into the r_RatioFormula table.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to insert.</param>
    Public Shared Sub Insert(ByVal r_ratioformula As r_RatioFormula)
        Insert(r_ratioformula, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts a record into the r_RatioFormula table.
    ''' A connection name is given so that the method can connect to the database.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to insert.</param>
    ''' <param name="connectionStringName">A valid connection string name.</param>
    Public Shared Sub Insert(ByVal r_ratioformula As r_RatioFormula, ByVal connectionStringName As String)
        Insert(r_ratioformula, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Inserts a record into the r_RatioFormula table.
    ''' Returns the new record's identity in RatioFormulaId.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to insert.</param>
    Public Shared Sub Insert(ByVal r_ratioformula As r_RatioFormula, ByRef RatioFormulaId As Integer)
        Insert(r_ratioformula, Nothing, String.Empty, RatioFormulaId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the r_RatioFormula table.
    ''' A connection name is given so that the method can connect to the database.
    ''' Returns the new record's identity in RatioFormulaId.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to insert.</param>
    ''' <param name="connectionStringName">A valid connection string name.</param>
    Public Shared Sub Insert(ByVal r_ratioformula As r_RatioFormula, ByVal connectionStringName As String, ByRef RatioFormulaId As Integer)
        Insert(r_ratioformula, Nothing, connectionStringName, RatioFormulaId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the r_RatioFormula table.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' Returns the new record's identity in RatioFormulaId.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to insert.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Sub Insert(ByVal r_ratioformula As r_RatioFormula, ByVal transaction As DbTransaction, ByRef RatioFormulaId As Integer)
        Insert(r_ratioformula, transaction, String.Empty, RatioFormulaId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the r_RatioFormula table.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' A connection name is given so that the method can connect to the database.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to insert.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">A valid connection string name</param>
    Public Shared Sub Insert(ByVal r_ratioformula As r_RatioFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(r_ratioformula, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Inserts a record into the r_RatioFormula table.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to insert.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Sub Insert(ByVal r_ratioformula As r_RatioFormula, ByVal transaction As DbTransaction)
        Insert(r_ratioformula, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts a record into the r_RatioFormula table.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' A connection name is given so that the method can connect to the database.
    ''' Returns the new record's identity in RatioFormulaId.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to insert.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">A valid connection string name</param>
    Public Shared Sub Insert(ByVal r_ratioformula As r_RatioFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RatioFormulaId As Integer)

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim objParam As Object
        Dim sqlCommand As StringBuilder = New StringBuilder()
        '' build the query
        sqlCommand.Append("insert into r_RatioFormula(")
        sqlCommand.Append("[Code], [Name], [Caption], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("Code"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Caption"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

        sqlCommand.Append(")")

        sqlCommand.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        If Not r_ratioformula.Code Is Nothing Then
            objParam = r_ratioformula.Code
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, objParam)

        If Not r_ratioformula.Name Is Nothing Then
            objParam = r_ratioformula.Name
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, objParam)

        If Not r_ratioformula.Caption Is Nothing Then
            objParam = r_ratioformula.Caption
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Caption"), DbType.String, objParam)

        If r_ratioformula.CreatedBy.HasValue Then
            objParam = r_ratioformula.CreatedBy
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objParam)

        If r_ratioformula.CreatedOn.HasValue AndAlso r_ratioformula.CreatedOn.Value <> DateTime.MinValue Then
            objParam = r_ratioformula.CreatedOn
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objParam)

        If r_ratioformula.LastModifiedBy.HasValue Then
            objParam = r_ratioformula.LastModifiedBy
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objParam)

        If r_ratioformula.LastModifiedOn.HasValue AndAlso r_ratioformula.LastModifiedOn.Value <> DateTime.MinValue Then
            objParam = r_ratioformula.LastModifiedOn
        Else
            objParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objParam)


        Try
            If transaction Is Nothing Then
                '' Execute the query
                RatioFormulaId = CInt(db.ExecuteScalar(cmd))
            Else
                '' Execute the query
                RatioFormulaId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            '' catch the exception here
            '' you can wrap the original error in a database exception or just simply rethrow
            '' DO NOT SWALLOW exceptions. You can log here.
            Throw ex
        Finally
            '' Close database connection if opened here.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods"
    ''' <summary>
    ''' Updates a record in the r_RatioFormula table.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to update.</param>
    Public Shared Function Update(ByVal r_ratioformula As r_RatioFormula) As Integer
        Return Update(r_ratioformula, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the r_RatioFormula table.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to update.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Function Update(ByVal r_ratioformula As r_RatioFormula, ByVal transaction As DbTransaction) As Integer
        Return Update(r_ratioformula, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the r_RatioFormula table.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' A connection name is given so that the method can connect to the database.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to update.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">A valid connection string name</param>
    Public Shared Function Update(ByVal r_ratioformula As r_RatioFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(r_ratioformula, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the r_RatioFormula table.
    ''' Criteria is given so that the method will use it to build the WHERE part of the sql statement.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to update.</param>
    ''' <param name="criteria">A valid sql statement.</param>
    Public Shared Function Update(ByVal r_ratioformula As r_RatioFormula, ByVal criteria As String) As Integer
        Return Update(r_ratioformula, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the r_RatioFormula table.
    ''' A connection name is given so that the method can connect to the database.
    ''' Criteria is given so that the method will use it to build the WHERE part of the sql statement.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to update.</param>
    ''' <param name="connectionStringName">A valid connection string name</param>
    ''' <param name="criteria">A valid sql statement.</param>
    Public Shared Function Update(ByVal r_ratioformula As r_RatioFormula, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(r_ratioformula, criteria, Nothing, connectionStringName)
    End Function
#End Region

#Region "Update By Criteria Methods"

    ''' <summary>
    ''' Updates a record in the r_RatioFormula table.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' Criteria is given so that the method will use it to build the WHERE part of the sql statement.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to update.</param>
    ''' <param name="criteria">A valid sql statement.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Function Update(ByVal r_ratioformula As r_RatioFormula, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(r_ratioformula, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the r_RatioFormula table.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' A connection name is given so that the method can connect to the database.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to update.</param>
    ''' <param name="criteria">A valid sql statement.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">A valid connection string name</param>
    Public Shared Function Update(ByVal r_ratioformula As r_RatioFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        '' build the query
        Dim sqlCommand As StringBuilder = New StringBuilder()

        If Not r_ratioformula.Code Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If
        If Not r_ratioformula.Name Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If
        If Not r_ratioformula.Caption Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
        End If
        If r_ratioformula.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If r_ratioformula.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If r_ratioformula.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If r_ratioformula.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ''
        '' Build the where clause
        ''
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  RatioFormulaId = {0}", db.BuildParameterName("RatioFormulaId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update r_RatioFormula set ")

        Dim cmd As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If Not r_ratioformula.Code Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, r_ratioformula.Code)
        End If
        If Not r_ratioformula.Name Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, r_ratioformula.Name)
        End If
        If Not r_ratioformula.Caption Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Caption"), DbType.String, r_ratioformula.Caption)
        End If
        If r_ratioformula.CreatedBy.HasValue Then
            If r_ratioformula.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, r_ratioformula.CreatedBy)
            End If
        End If
        If r_ratioformula.CreatedOn.HasValue Then
            If r_ratioformula.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, r_ratioformula.CreatedOn)
            End If
        End If
        If r_ratioformula.LastModifiedBy.HasValue Then
            If r_ratioformula.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, r_ratioformula.LastModifiedBy)
            End If
        End If
        If r_ratioformula.LastModifiedOn.HasValue Then
            If r_ratioformula.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, r_ratioformula.LastModifiedOn)
            End If
        End If
        If String.IsNullOrEmpty(criteria) Then
            '' in this case we consider RatioFormulaId's value as a criteria
            db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaId"), DbType.Int32, r_ratioformula.RatioFormulaId)
        End If
        Try
            If transaction Is Nothing Then
                '' Execute the query
                Return db.ExecuteNonQuery(cmd)
            Else
                '' Execute the query
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            '' catch the exception here
            '' you can wrap the original error in a database exception or just simply rethrow
            '' DO NOT SWALLOW exceptions. You can log here.
            Throw ex
        Finally
            '' Close database connection if opened here.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"
    ''' <summary>
    ''' Deletes a record from the r_RatioFormula table by its primary key.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to delete.</param>
    Public Shared Function Delete(ByVal r_ratioformula As r_RatioFormula) As Integer
        Return Delete(r_ratioformula, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the r_RatioFormula table by its primary key.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to delete.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Function Delete(ByVal r_ratioformula As r_RatioFormula, ByVal transaction As DbTransaction) As Integer
        Return Delete(r_ratioformula, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the r_RatioFormula table by its primary key.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' A connection name is given so that the method can connect to the database.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to delete.</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">A valid connection string name</param>
    Public Shared Function Delete(ByVal r_ratioformula As r_RatioFormula, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(r_ratioformula, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a record from the r_RatioFormula table.
    ''' Criteria is given so that the method will use it to build the WHERE part of the sql statement.
    ''' </summary>
    ''' <param name="criteria">A valid sql statement.</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the r_RatioFormula table.
    ''' A connection name is given so that the method can connect to the database.
    ''' Criteria is given so that the method will use it to build the WHERE part of the sql statement.
    ''' </summary>
    ''' <param name="criteria">A valid sql statement.</param>
    ''' <param name="connectionStringName">A valid connection string name</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
#End Region

#Region "Delete By Criteria Methods"

    ''' <summary>
    ''' Deletes a record from the r_RatioFormula table.
    ''' Criteria is given so that the method will use it to build the WHERE part of the sql statement.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' </summary>
    ''' <param name="criteria">A valid sql statement.</param>
    ''' <param name="transaction">A valid transaction object</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the r_RatioFormula table.
    ''' Criteria is given so that the method will use it to build the WHERE part of the sql statement.
    ''' A transaction is given so that the method can execute within the transaction scope.
    ''' A connection name is given so that the method can connect to the database.
    ''' </summary>
    ''' <param name="r_ratioformula">r_RatioFormula object to delete.</param>
    ''' <param name="criteria">A valid sql statement.</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">A valid connection string name</param>
    Public Shared Function Delete(ByVal r_ratioformula As r_RatioFormula, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As StringBuilder = New StringBuilder()
        sqlCommand.AppendFormat("delete from r_RatioFormula")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where RatioFormulaId =  {0}", db.BuildParameterName("RatioFormulaId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        Dim cmd As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("RatioFormulaId"), DbType.Int32, r_ratioformula.RatioFormulaId)
        End If
        Try
            If transaction Is Nothing Then
                '' Execute the query
                Return db.ExecuteNonQuery(cmd)
            Else
                '' Execute the query
                Return db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            '' catch the exception here
            '' you can wrap the original error in a database exception or just simply rethrow
            '' DO NOT SWALLOW exceptions. You can log here.
            Throw ex
        Finally
            '' Close database connection if opened here.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "Retrieve Methods"
    ''' <summary>
    ''' Retrieves records from the r_RatioFormula table that match the criteria.
    ''' </summary>
    ''' <param name="criteria">A valid sql statement.</param>
    ''' <param name="connectionStringName">A valid Connection String name.</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of r_RatioFormula)
        Dim sqlCommand As String = "select * from r_RatioFormula"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try

            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex

        Finally
            If (Not dataReader Is Nothing) Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves all records from the r_RatioFormula table.
    ''' Returns an List of r_RatioFormula class.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of r_RatioFormula)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a record from the r_RatioFormula table.
    ''' Returns an List with r_RatioFormula class.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of r_RatioFormula)
        Return Retrieve(criteria, String.Empty)
    End Function

    Public Shared Function RetrieveByKey(ByVal ratioformulaid As Integer, ByVal connectionStringName As String) As r_RatioFormula
        Dim entityList As List(Of r_RatioFormula) = Retrieve(String.Format("RatioFormulaId = {0}", ratioformulaid), connectionStringName)
        If entityList.Count = 0 Then
            Return Nothing
        End If
        Return entityList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal ratioformulaid As Integer) As r_RatioFormula
        Return RetrieveByKey(ratioformulaid, String.Empty)
    End Function

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of r_RatioFormula)
        Dim entityList As New List(Of r_RatioFormula)
        Do While (dataReader.Read())
            Dim r_ratioformula As New r_RatioFormula()
            If Not IsDBNull(dataReader("RatioFormulaId")) Then
                r_ratioformula.RatioFormulaId = CType(dataReader("RatioFormulaId"), Integer)
            End If
            If Not IsDBNull(dataReader("Code")) Then
                r_ratioformula.Code = CType(dataReader("Code"), String)
            End If
            If Not IsDBNull(dataReader("Name")) Then
                r_ratioformula.Name = CType(dataReader("Name"), String)
            End If
            If Not IsDBNull(dataReader("Caption")) Then
                r_ratioformula.Caption = CType(dataReader("Caption"), String)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                r_ratioformula.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                r_ratioformula.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                r_ratioformula.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                r_ratioformula.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            entityList.Add(r_ratioformula)

        Loop
        Return entityList
    End Function

    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of r_RatioFormula)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim r_ratioformulaList As List(Of r_RatioFormula) = New List(Of r_RatioFormula)()
        Dim r_ratioformula As r_RatioFormula = New r_RatioFormula()
        Dim properties() As PropertyInfo = r_ratioformula.GetType().GetProperties()
        Dim dataRow As DataRow = Nothing
        For i As Integer = 0 To dt.Rows.Count - 1
            dataRow = dt.Rows(i)
            r_ratioformula = New r_RatioFormula()
            For Each prop As PropertyInfo In properties
                If dataRow(prop.Name) Is DBNull.Value Then
                    prop.SetValue(r_ratioformula, Nothing, Nothing)
                Else
                    prop.SetValue(r_ratioformula, dataRow(prop.Name), Nothing)
                End If
            Next
            r_ratioformulaList.Add(r_ratioformula)
        Next
        r_ratioformula = Nothing
        properties = Nothing
        Return r_ratioformulaList
    End Function

    Public Shared Function ToDataTable(ByVal r_ratioformulaList As List(Of r_RatioFormula)) As DataTable
        If r_ratioformulaList.Count = 0 Then
            Return Nothing
        End If
        Dim properties() As PropertyInfo = r_ratioformulaList(0).GetType().GetProperties()
        Dim dataTable As New DataTable()
        For i As Integer = 0 To properties.Length - 1
            Dim prop As PropertyInfo = properties(i)
            If prop.PropertyType.IsGenericType Then
                dataTable.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next
        Dim r_ratioformula As r_RatioFormula = Nothing
        Dim dataRow As DataRow = Nothing
        For i As Integer = 0 To r_ratioformulaList.Count - 1
            r_ratioformula = r_ratioformulaList(i)
            dataRow = dataTable.NewRow()
            For Each prop As PropertyInfo In properties
                If prop.GetValue(r_ratioformula, Nothing) Is Nothing Then
                    dataRow(prop.Name) = DBNull.Value
                Else
                    dataRow(prop.Name) = prop.GetValue(r_ratioformula, Nothing)
                End If
            Next
            dataTable.Rows.Add(dataRow)
        Next
        dataRow = Nothing
        properties = Nothing
        Return dataTable
    End Function
#End Region

End Class
End Namespace
