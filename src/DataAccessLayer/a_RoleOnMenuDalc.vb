Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class a_RoleOnMenuDalc
	''' <summary>
	''' Inserts a record into the a_RoleOnMenu table.
	''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be inserted.</param>
	Public Shared Sub Insert(ByVal a_roleonmenu As a_RoleOnMenu)
      Dim RoleMenuId As Decimal
      RoleMenuId = 0
		Insert(a_roleonmenu, Nothing, String.Empty, RoleMenuId)
	End Sub

	''' <summary>
    ''' Inserts a record into the a_RoleOnMenu table.
	''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be inserted.</param>
	''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
	Public Shared Sub Insert(ByVal a_roleonmenu As a_RoleOnMenu, ByVal connectionStringName As String)
      Dim RoleMenuId As Decimal
      RoleMenuId = 0
      Insert(a_roleonmenu, Nothing, connectionStringName, RoleMenuId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the a_RoleOnMenu table.
    ''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be inserted.</param>
    ''' <param name="RoleMenuId">RoleMenuId value to be returned, being the primary key.</param>
    Public Shared Sub Insert(ByVal a_roleonmenu As a_RoleOnMenu, ByRef RoleMenuId As Decimal)
        Insert(a_roleonmenu, Nothing, String.Empty, RoleMenuId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the a_RoleOnMenu table.
    ''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be inserted.</param>
    ''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
    ''' <param name="RoleMenuId">RoleMenuId value to be returned, being the primary key.</param>
    Public Shared Sub Insert(ByVal a_roleonmenu As a_RoleOnMenu, ByVal connectionStringName As String, ByRef RoleMenuId As Decimal)
        Insert(a_roleonmenu, Nothing, connectionStringName, RoleMenuId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the a_RoleOnMenu table using transaction.
    ''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be inserted.</param>
    ''' <param name="transaction">Transaction in which this database operation will be done.</param>
    ''' <param name="RoleMenuId">RoleMenuId value to be returned, being the primary key.</param>
    Public Shared Sub Insert(ByVal a_roleonmenu As a_RoleOnMenu, ByVal transaction As Common.DbTransaction, ByRef RoleMenuId As Decimal)
        Insert(a_roleonmenu, transaction, String.Empty, RoleMenuId)
    End Sub

    ''' <summary>
	''' Inserts a record into the a_RoleOnMenu table using transaction.
	''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be inserted.</param>
	''' <param name="transaction">Transaction in which this database operation will be done.</param>
	''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
	Public Shared Sub Insert(ByVal a_roleonmenu As a_RoleOnMenu, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String)
      Dim RoleMenuId As Decimal
      RoleMenuId = 0
      Insert(a_roleonmenu, transaction, connectionStringName, RoleMenuId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the a_RoleOnMenu table using transaction.
    ''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be inserted.</param>
    ''' <param name="transaction">Transaction in which this database operation will be done.</param>
    Public Shared Sub Insert(ByVal a_roleonmenu As a_RoleOnMenu, ByVal transaction As Common.DbTransaction)
        Dim RoleMenuId As Decimal
        RoleMenuId = 0
        Insert(a_roleonmenu, transaction, String.Empty, RoleMenuId)
    End Sub

    ''' <summary>
	''' Inserts a record into the a_RoleOnMenu table using transaction.
	''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be inserted.</param>
	''' <param name="transaction">Transaction in which this database operation will be done.</param>
	''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
    ''' <param name="RoleMenuId">RoleMenuId value to be returned, being the primary key.</param>
    Public Shared Sub Insert(ByVal a_roleonmenu As a_RoleOnMenu, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String, ByRef RoleMenuId As Decimal)
		Dim dbCommand As Common.DbCommand
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

        Dim commandText As New StringBuilder()
        commandText.Append("insert into a_RoleOnMenu(")
        commandText.Append("[RoleId], [MenuId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        commandText.Append(") values( ")
        commandText.AppendFormat("{0}", db.BuildParameterName("RoleId"))
        commandText.AppendFormat(", {0}", db.BuildParameterName("MenuId"))
        commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        commandText.Append(")")
        commandText.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(commandText.ToString())

        Dim dbValue As Object

        If (a_roleonmenu.RoleId.HasValue) Then
            dbValue = a_roleonmenu.RoleId
        Else
            dbValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("RoleId"), DbType.Decimal, dbValue)

        If (a_roleonmenu.MenuId.HasValue) Then
            dbValue = a_roleonmenu.MenuId
        Else
            dbValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, dbValue)

        If (a_roleonmenu.CreatedBy.HasValue) Then
            dbValue = a_roleonmenu.CreatedBy
        Else
            dbValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbValue)

        If (a_roleonmenu.CreatedOn.HasValue AndAlso a_roleonmenu.CreatedOn.Value <> DateTime.MinValue) Then
            dbValue = a_roleonmenu.CreatedOn
        Else
            dbValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbValue)

        If (a_roleonmenu.LastModifyBy.HasValue) Then
            dbValue = a_roleonmenu.LastModifyBy
        Else
            dbValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, dbValue)

        If (a_roleonmenu.LastModifiedOn.HasValue AndAlso a_roleonmenu.LastModifiedOn.Value <> DateTime.MinValue) Then
            dbValue = a_roleonmenu.LastModifiedOn
        Else
            dbValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbValue)

      Try
          If (transaction Is Nothing) Then
              RoleMenuId = db.ExecuteScalar(dbCommand)
          Else
              RoleMenuId = db.ExecuteScalar(dbCommand, transaction)
          End If

      Catch ex As Exception
          Throw ex
      Finally
          If (transaction Is Nothing) Then
              If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                  dbCommand.Connection.Close()
              End If
          End If
      End Try

    End Sub

	''' <summary>
    ''' Updates a record in the a_RoleOnMenu table.
	''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be updated.</param>
	''' <returns>Returns number of rows effected.</returns>
	Public Shared Function Update(ByVal a_roleonmenu As a_RoleOnMenu) As Int32
        Return Update(a_roleonmenu, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the a_RoleOnMenu table using transaction.
    ''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be updated.</param>
    ''' <param name="transaction">Transaction in which this database operation will be done.</param>
    ''' <returns>Returns number of rows effected.</returns>
    Public Shared Function Update(ByVal a_roleonmenu As a_RoleOnMenu, ByVal transaction As Common.DbTransaction) As Int32
        Return Update(a_roleonmenu, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the a_RoleOnMenu table using transaction.
    ''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be updated.</param>
    ''' <param name="transaction">Transaction in which this database operation will be done.</param>
    ''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
    ''' <returns>Returns number of rows effected.</returns>
    Public Shared Function Update(ByVal a_roleonmenu As a_RoleOnMenu, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Int32
        Return Update(a_roleonmenu, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the a_RoleOnMenu table using criteria.
    ''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be updated.</param>
    ''' <param name="criteria">Criteria for the update command, without WHERE keyword.</param>
    ''' <returns>Returns number of rows effected.</returns>
    Public Shared Function Update(ByVal a_roleonmenu As a_RoleOnMenu, ByVal criteria As String) As Int32
        Return Update(a_roleonmenu, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
	''' Updates a record in the a_RoleOnMenu table using criteria.
	''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be updated.</param>
	''' <param name="criteria">Criteria for the update command, without WHERE keyword.</param>
	''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
	''' <returns>Returns number of rows effected.</returns>
    Public Shared Function Update(ByVal a_roleonmenu As a_RoleOnMenu, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Return Update(a_roleonmenu, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the a_RoleOnMenu table using criteria with transaction.
    ''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be updated.</param>
    ''' <param name="criteria">Criteria for the update command, without WHERE keyword.</param>
    ''' <param name="transaction">Transaction in which this database operation will be done.</param>
    ''' <returns>Returns number of rows effected.</returns>
    Public Shared Function Update(ByVal a_roleonmenu As a_RoleOnMenu, ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Int32
        Return Update(a_roleonmenu, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the a_RoleOnMenu table using criteria with transaction.
    ''' </summary>
    ''' <param name="a_roleonmenu">a_RoleOnMenu object needs to be updated.</param>
    ''' <param name="criteria">Criteria for the update command, without WHERE keyword.</param>
    ''' <param name="transaction">Transaction in which this database operation will be done.</param>
    ''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
    ''' <returns>Returns number of rows effected.</returns>
	Public Shared Function Update(ByVal a_roleonmenu As a_RoleOnMenu, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Int32
		Dim dbCommand As Common.DbCommand
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

        Dim commandText As New StringBuilder()

        If (a_roleonmenu.RoleId.HasValue) Then
            If (Not String.IsNullOrEmpty(commandText.ToString())) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("RoleId = {0}", db.BuildParameterName("RoleId"))
        End If

        If (a_roleonmenu.MenuId.HasValue) Then
            If (Not String.IsNullOrEmpty(commandText.ToString())) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("MenuId = {0}", db.BuildParameterName("MenuId"))
        End If

        If (a_roleonmenu.CreatedBy.HasValue) Then
            If (Not String.IsNullOrEmpty(commandText.ToString())) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If (a_roleonmenu.CreatedOn.HasValue) Then
            If (Not String.IsNullOrEmpty(commandText.ToString())) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If (a_roleonmenu.LastModifyBy.HasValue) Then
            If (Not String.IsNullOrEmpty(commandText.ToString())) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If

        If (a_roleonmenu.LastModifiedOn.HasValue) Then
            If (Not String.IsNullOrEmpty(commandText.ToString())) Then
                commandText.Append(", ")
            End If
            commandText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

		If commandText.Length = 0 Then
			Return 0
		End If

		If (String.IsNullOrEmpty(criteria)) Then
			commandText.AppendFormat("  where  RoleMenuId = {0}", db.BuildParameterName("RoleMenuId"))
		Else
			commandText.AppendFormat(" where {0}", criteria)
		End If
        commandText.Insert(0, "update a_RoleOnMenu set ")

        dbCommand = db.GetSqlStringCommand(commandText.ToString())

        If (a_roleonmenu.RoleId.HasValue) Then
            If (a_roleonmenu.RoleId.Value = Decimal.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RoleId"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("RoleId"), DbType.Decimal, a_roleonmenu.RoleId)
            End If
        End If

        If (a_roleonmenu.MenuId.HasValue) Then
            If (a_roleonmenu.MenuId.Value = Decimal.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, a_roleonmenu.MenuId)
            End If
        End If

        If (a_roleonmenu.CreatedBy.HasValue) Then
            If (a_roleonmenu.CreatedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, a_roleonmenu.CreatedBy)
            End If
        End If

        If (a_roleonmenu.CreatedOn.HasValue) Then
            If (a_roleonmenu.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_roleonmenu.CreatedOn)
            End If
        End If

        If (a_roleonmenu.LastModifyBy.HasValue) Then
            If (a_roleonmenu.LastModifyBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, a_roleonmenu.LastModifyBy)
            End If
        End If

        If (a_roleonmenu.LastModifiedOn.HasValue) Then
            If (a_roleonmenu.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_roleonmenu.LastModifiedOn)
            End If
        End If

		If (String.IsNullOrEmpty(criteria)) Then
			 db.AddInParameter(dbCommand, db.BuildParameterName("RoleMenuId"),DbType.Decimal,  a_roleonmenu.RoleMenuId)
		End If

      Try
        If (transaction Is Nothing) Then
          Return db.ExecuteNonQuery(dbCommand)
        Else
          Return db.ExecuteNonQuery(dbCommand, transaction)
        End If
      Catch ex As Exception
        Throw ex
      Finally
        If (transaction Is Nothing) Then
          If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
            dbCommand.Connection.Close()
          End If
        End If
      End Try
	End Function

	''' <summary>
    ''' Deletes a record from the a_RoleOnMenu table by a composite primary key, using transaction.
	''' </summary>
    ''' <param name="a_roleonmenu">Primary key (A_RoleOnMenu object), needs to be deleted.</param>
	''' <returns>Returns number of rows effected.</returns>
    Public Shared Function Delete(ByVal a_roleonmenu As a_RoleOnMenu) As Int32
        Return Delete(a_roleonmenu, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the a_RoleOnMenu table by a composite primary key, using transaction.
    ''' </summary>
    ''' <param name="a_roleonmenu">Primary key (A_RoleOnMenu object), needs to be deleted.</param>
    ''' <param name="transaction">Transaction in which this database operation will be done.</param>
    ''' <returns>Returns number of rows effected.</returns>
	Public Shared Function Delete(ByVal a_roleonmenu As a_RoleOnMenu, ByVal transaction As Common.DbTransaction) As Int32
		Return Delete(a_roleonmenu, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
    ''' Deletes a record from the a_RoleOnMenu table by a composite primary key, using transaction.
	''' </summary>
    ''' <param name="a_roleonmenu">Primary key (A_RoleOnMenu object), needs to be deleted.</param>
    ''' <param name="transaction">Transaction in which this database operation will be done.</param>
    ''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
	''' <returns>Returns number of rows effected.</returns>
	Public Shared Function Delete(ByVal a_roleonmenu As a_RoleOnMenu, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Int32
		Return Delete(a_roleonmenu, Nothing, transaction, connectionStringName)
	End Function

    ''' <summary>
    ''' Deletes a record from the a_RoleOnMenu table by a composite primary key.
    ''' </summary>
    ''' <param name="criteria">Criteria for the delete command, without WHERE keyword.</param>
    ''' <returns>Returns number of rows effected.</returns>
    Public Shared Function Delete(ByVal criteria As String) As Int32
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
	''' Deletes a record from the a_RoleOnMenu table by a composite primary key.
	''' </summary>
	''' <param name="criteria">Criteria for the delete command, without WHERE keyword.</param>
    ''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
	''' <returns>Returns number of rows effected.</returns>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
    ''' Deletes a record from the a_RoleOnMenu table by a composite primary key.
	''' </summary>
	''' <param name="criteria">Criteria for the delete command, without WHERE keyword.</param>
	''' <param name="transaction">Transaction in which this database operation will be done.</param>
	''' <returns>Returns number of rows effected.</returns>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Int32
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function

    ''' <summary>
    ''' Deletes a record from the a_RoleOnMenu table by a composite primary key, using transaction.
    ''' </summary>
    ''' <param name="a_roleonmenu">Primary key (A_RoleOnMenu object), needs to be deleted.</param>
    ''' <param name="criteria">Criteria for the delete command, without WHERE keyword.</param>
    ''' <param name="transaction">Transaction in which this database operation will be done.</param>
    ''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
    ''' <returns>Returns number of rows effected.</returns>
    Public Shared Function Delete(ByVal a_roleonmenu As a_RoleOnMenu, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Int32
        Dim dbCommand As Common.DbCommand
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim commandText As New StringBuilder()
        commandText.AppendFormat("delete from a_RoleOnMenu")

        If (String.IsNullOrEmpty(criteria)) Then
            commandText.AppendFormat(" where RoleMenuId =  {0}", db.BuildParameterName("RoleMenuId"))
        Else
            commandText.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(commandText.ToString())


        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("RoleMenuId"), DbType.Decimal, a_roleonmenu.RoleMenuId)
        End If

        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

	''' <summary>
    ''' Retrieves a record from the a_RoleOnMenu table by a composite primary key.
	''' </summary>
	''' <param name="criteria">Criteria for the select command specifying the primary key, without WHERE keyword.</param>
    ''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
    ''' <returns>A_RoleOnMenu object.</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of a_RoleOnMenu)
        Dim sqlQuery As String = "select * from a_RoleOnMenu"

		If (Not String.IsNullOrEmpty(criteria)) Then
			sqlQuery += " where " + criteria
		End If

		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As Common.DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (Not dataReader Is Nothing AndAlso Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves a record from the a_RoleOnMenu table by a composite primary key, using default database.
    ''' </summary>
    ''' <returns>A_RoleOnMenu object.</returns>
    Public Shared Function Retrieve() As List(Of a_RoleOnMenu)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a record from the a_RoleOnMenu table by a composite primary key, using default database.
    ''' </summary>
    ''' <param name="criteria">Criteria for the select command specifying the primary key, without WHERE keyword.</param>
    ''' <returns>A_RoleOnMenu object.</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of a_RoleOnMenu)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a record from the a_RoleOnMenu table by a primary key.
    ''' </summary>
    ''' <param name="rolemenuid">key for select.</param>
    ''' <param name="connectionStringName">Database connection string name to be used, specified in web.config file.</param>
    ''' <returns>A_RoleOnMenu object.</returns>
    Public Shared Function RetrieveByKey(ByVal rolemenuid As Decimal, ByVal connectionStringName As String) As a_RoleOnMenu
        Dim matches As List(Of a_RoleOnMenu) = Retrieve(String.Format("RoleMenuId = {0}", rolemenuid), connectionStringName)
        If (matches.Count = 0) Then
            Return Nothing
        Else
            Return matches.Item(0)
        End If
    End Function

    ''' <summary>
    ''' Retrieves a record from the a_RoleOnMenu table by a primary key, using default database.
    ''' </summary>
    ''' <param name="rolemenuid">key for select.</param>
    ''' <returns>A_RoleOnMenu object.</returns>
    Public Shared Function RetrieveByKey(ByVal rolemenuid As Decimal) As a_RoleOnMenu
        Return RetrieveByKey(rolemenuid, String.Empty)
    End Function

	''' <summary>
    ''' Builds a list of A_RoleOnMenu objects from the passed Common.DbDataReader.
	''' </summary>
	''' <param name="dataReader">Common.DbDataReader should be passed to build the list.</param>
	''' <returns>A list of A_RoleOnMenu object.</returns>
    Private Shared Function BuildList(ByVal dataReader As Common.DbDataReader) As List(Of a_RoleOnMenu)
        Dim roleOnMenuList As New List(Of a_RoleOnMenu)
        Dim roleOnMenu As a_RoleOnMenu
		While dataReader.Read()
            roleOnMenu = New a_RoleOnMenu()

            If Not IsDBNull(dataReader("RoleMenuId")) Then
                roleOnMenu.RoleMenuId = CType(dataReader("RoleMenuId"), Decimal)
            End If

            If Not IsDBNull(dataReader("RoleId")) Then
                roleOnMenu.RoleId = CType(dataReader("RoleId"), Decimal)
            End If

            If Not IsDBNull(dataReader("MenuId")) Then
                roleOnMenu.MenuId = CType(dataReader("MenuId"), Decimal)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                roleOnMenu.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                roleOnMenu.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("LastModifyBy")) Then
                roleOnMenu.LastModifyBy = CType(dataReader("LastModifyBy"), Int32)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                roleOnMenu.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            roleOnMenuList.Add(roleOnMenu)
        End While

        Return roleOnMenuList
	End Function

    '''<summary>
    ''' Converts A_RoleOnMenu DataTable into a list of a_RoleOnMenu objects.
    '''</summary>
    '''<param name="dt">A DataTable.</param>
    '''<returns>A generic list of a_RoleOnMenu objects.</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As  List(Of a_RoleOnMenu)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim row As DataRow

        Dim roleOnMenuList As List(Of a_RoleOnMenu) = New List(Of a_RoleOnMenu)()
        Dim roleOnMenu As a_RoleOnMenu = New a_RoleOnMenu()
        Dim columnsList As PropertyInfo() = roleOnMenu.[GetType]().GetProperties()

         For i As Int32 = 0 To dt.Rows.Count - 1 Step 1
            row = dt.Rows(i)
            ' Create a new a_RoleOnMenu
            roleOnMenu = New a_RoleOnMenu()

            ' Initialize the BusinessObject object
            For Each prop As PropertyInfo In columnsList
                If row.Item(prop.Name) Is DBNull.Value Then
                   prop.SetValue(roleOnMenu, Nothing, Nothing)
                Else
                 prop.SetValue(roleOnMenu, row.Item(prop.Name), Nothing)
                End If
            Next

            roleOnMenuList.Add(roleOnMenu)
        Next

        roleOnMenu = Nothing
        columnsList = Nothing

        Return roleOnMenuList
    End Function

    '''<summary>
    ''' Converts a list of a_RoleOnMenu objects into a DataTable.
    '''</summary>
    '''<param name="a_roleonmenuList">A generic list of a_RoleOnMenu objects .</param>
    '''<returns>A DataTable.</returns>
    Public Shared Function ToDataTable(ByVal  a_roleonmenuList As List(Of a_RoleOnMenu)) As DataTable
        If a_roleonmenuList.Count = 0 Then
            Return Nothing
        End If

        Dim columnsList As PropertyInfo() = a_roleonmenuList.Item(0).[GetType]().GetProperties()


        Dim table As DataTable = New DataTable()

        For index As Integer = 0 To columnsList.Length - 1 Step 1
            Dim prop As PropertyInfo = columnsList(index)
            If prop.PropertyType.IsGenericType Then
               table.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If

        Next

        Dim roleOnMenu As a_RoleOnMenu
        Dim row As DataRow

        For index As Integer = 0 To a_roleonmenuList.Count - 1 Step 1
            roleOnMenu = a_roleonmenuList.Item(index)
            row = table.NewRow()

            For Each prop As PropertyInfo In columnsList
                If prop.GetValue(roleOnMenu, Nothing) Is Nothing Then
                    row(prop.Name) = DBNull.Value
                Else
                    row(prop.Name) = prop.GetValue(roleOnMenu, Nothing)
                End If
            Next

            table.Rows.Add(row)
        Next

        row = Nothing
        columnsList = Nothing

        Return table
    End Function
End Class
 End Namespace
