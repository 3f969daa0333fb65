#Region " Namespace Imports "

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer

	''' <summary>
	''' This class is used to access database
	''' </summary>
	Public Class g_InventoryCategoryDalc

#Region "Insert Methods"

		''' <summary>
		''' This method inserts a new row in g_InventoryCategory table.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to insert. Cannot be null.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Sub Insert(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory)

            'Invoke overloaded insert method
            Insert(g_inventorycategory, Nothing, String.Empty, 0)

        End Sub

        ''' <summary>
        ''' This method inserts a new row in g_InventoryCategory table.
        ''' </summary>
        ''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to insert. Cannot be null.</param>
        ''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
        ''' <remarks>g_InventoryCategory</remarks>
        Public Shared Sub Insert(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal connectionStringName As String)

            'Invoke overloaded insert method
            Insert(g_inventorycategory, Nothing, connectionStringName, 0)

        End Sub


        ''' <summary>
        ''' This method inserts a new row in g_InventoryCategory table.
        ''' </summary>
        ''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to insert. Cannot be null.</param>
        ''' <param name="InventoryCategoryId">int InventoryCategoryId.</param>
        ''' <remarks>g_InventoryCategory</remarks>
        Public Shared Sub Insert(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByRef InventoryCategoryId As Int32)

            'Invoke overloaded insert method
            Insert(g_inventorycategory, Nothing, String.Empty, InventoryCategoryId)

        End Sub

        ''' <summary>
        ''' This method inserts a new row in g_InventoryCategory table.
        ''' </summary>
        ''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to insert. Cannot be null.</param>
        ''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
        ''' <param name="InventoryCategoryId">int InventoryCategoryId.</param>
        ''' <remarks>g_InventoryCategory</remarks>
        Public Shared Sub Insert(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal connectionStringName As String, ByRef InventoryCategoryId As Int32)

            'Invoke overloaded insert method
            Insert(g_inventorycategory, Nothing, connectionStringName, InventoryCategoryId)

        End Sub

		''' <summary>
		''' This method inserts a new row in g_InventoryCategory table.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to insert. Cannot be null.</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
        ''' <param name="InventoryCategoryId">int InventoryCategoryId.</param>
		''' <remarks>g_InventoryCategory</remarks>
        Public Shared Sub Insert(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal transaction As DbTransaction, ByRef InventoryCategoryId As Int32)

            'Invoke overloaded insert method
            Insert(g_inventorycategory, transaction, String.Empty, InventoryCategoryId)

        End Sub

		''' <summary>
		''' This method inserts a new row in g_InventoryCategory table.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to insert. Cannot be null.</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Sub Insert(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            'Invoke overloaded insert method
            Insert(g_inventorycategory, transaction, connectionStringName, 0)

        End Sub

		''' <summary>
		''' This method inserts a new row in g_InventoryCategory table.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to insert. Cannot be null.</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Sub Insert(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal transaction As DbTransaction)

            'Invoke overloaded insert method
            Insert(g_inventorycategory, transaction, String.Empty, 0)

        End Sub


        ''' <summary>
        ''' This method inserts a new row in g_InventoryCategory table.
        ''' </summary>
        ''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to insert. Cannot be null.</param>
        ''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
        ''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
        ''' <param name="InventoryCategoryId">int InventoryCategoryId.</param>
        ''' <remarks>g_InventoryCategory</remarks>
        Public Shared Sub Insert(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef InventoryCategoryId As Int32)

            'Get Database from connection stringName
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder()
            sqlCommand.Append("insert into g_InventoryCategory(")
            sqlCommand.Append("[Name], [Type], [AccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("Name"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Type"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            Dim o As Object

            If Not g_inventorycategory.Name Is Nothing Then
                o = g_inventorycategory.Name
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, o)

            If g_inventorycategory.Type IsNot Nothing Then
                o = g_inventorycategory.Type
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Boolean, o)

            If g_inventorycategory.AccountHeadId IsNot Nothing Then
                o = g_inventorycategory.AccountHeadId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, o)

            If g_inventorycategory.CreatedBy IsNot Nothing Then
                o = g_inventorycategory.CreatedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

            If g_inventorycategory.CreatedOn IsNot Nothing AndAlso g_inventorycategory.CreatedOn.Value <> DateTime.MinValue Then
                o = g_inventorycategory.CreatedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

            If g_inventorycategory.LastModifiedBy IsNot Nothing Then
                o = g_inventorycategory.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

            If g_inventorycategory.LastModifiedOn IsNot Nothing AndAlso g_inventorycategory.LastModifiedOn.Value <> DateTime.MinValue Then
                o = g_inventorycategory.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)


            Try
                If transaction Is Nothing Then
                    InventoryCategoryId = CType(db.ExecuteScalar(dbCommand), Integer)

                Else
                    InventoryCategoryId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Sub


#End Region

#Region "Update Methods"

		''' <summary>
		''' This method update a record in the g_InventoryCategory table based on primary key.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to update. Cannot be null.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Update(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory) As Int32

			'Invoke overloaded Update to update the record
			Return Update(g_inventorycategory, Nothing, Nothing, String.Empty)

		End Function


		''' <summary>
		''' This method update a record in the g_InventoryCategory table based on primary key.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to update. Cannot be null.</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Update(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal transaction As DbTransaction) As Int32

			'Invoke overloaded Update to update the record
			Return Update(g_inventorycategory, Nothing, transaction, String.Empty)

		End Function

		''' <summary>
		''' This method update a record in the g_InventoryCategory table based on primary key.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to update. Cannot be null.</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Update(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			'Invoke overloaded Update to update the record
			Return Update(g_inventorycategory, Nothing, transaction, connectionStringName)

		End Function


		''' <summary>
		''' This method update a record in the g_InventoryCategory table based on where condition.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to update. Cannot be null.</param>
		''' <param name="criteria">Where condition in sql update command</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Update(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal criteria As String) As Int32

			'Invoke overloaded Update method
			Return Update(g_inventorycategory, criteria, Nothing, String.Empty)

		End Function


		''' <summary>
		''' This method update a record in the g_InventoryCategory table based on where condition.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to update. Cannot be null.</param>
		''' <param name="criteria">Where condition in sql update command</param>
		''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Update(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal criteria As String, ByVal connectionStringName As String) As Int32

			'Invoke overloaded Update method
			Return Update(g_inventorycategory, criteria, Nothing, connectionStringName)

		End Function


		''' <summary>
		''' This method update a record in the g_InventoryCategory table based on where condition.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to update. Cannot be null.</param>
		''' <param name="criteria">Where condition in sql update command</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Update(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

			'Invoke overloaded Update method
			Return Update(g_inventorycategory, criteria, transaction, String.Empty)

		End Function


		''' <summary>
		''' This method update a record in the g_InventoryCategory table based on where condition.
		''' </summary>
		''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to update. Cannot be null.</param>
		''' <param name="criteria">Where condition in sql update command</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Update(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			'Get Database from connection stringName
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim dbCommand As DbCommand

			Dim sqlCommand As StringBuilder = New StringBuilder()

			If g_inventorycategory.Name IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If

			If g_inventorycategory.Type IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
			End If

			If g_inventorycategory.AccountHeadId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If

			If g_inventorycategory.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If g_inventorycategory.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If g_inventorycategory.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If g_inventorycategory.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlCommand.Length = 0 Then
				Return 0
			End If

			'Prepare where condition for update command
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  InventoryCategoryId = {0}", db.BuildParameterName("InventoryCategoryId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			sqlCommand.Insert(0, "update g_InventoryCategory set ")

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			'Add Parameters
			If g_inventorycategory.Name IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, g_inventorycategory.Name)

			End If

			If g_inventorycategory.Type IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Boolean, g_inventorycategory.Type)

			End If

			If g_inventorycategory.AccountHeadId IsNot Nothing Then
				If (g_inventorycategory.AccountHeadId = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_inventorycategory.AccountHeadId)
				End If

			End If

			If g_inventorycategory.CreatedBy IsNot Nothing Then
				If (g_inventorycategory.CreatedBy = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_inventorycategory.CreatedBy)
				End If

			End If

			If g_inventorycategory.CreatedOn IsNot Nothing Then
				If (g_inventorycategory.CreatedOn = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_inventorycategory.CreatedOn)
				End If

			End If

			If g_inventorycategory.LastModifiedBy IsNot Nothing Then
				If (g_inventorycategory.LastModifiedBy = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_inventorycategory.LastModifiedBy)
				End If

			End If

			If g_inventorycategory.LastModifiedOn IsNot Nothing Then
				If (g_inventorycategory.LastModifiedOn = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_inventorycategory.LastModifiedOn)
				End If

			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, g_inventorycategory.InventoryCategoryId)
			End If

			Try
				Dim affectedRows As Int32
				If transaction Is Nothing Then
					affectedRows = db.ExecuteNonQuery(dbCommand)
				Else
					affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
				End If

				Return affectedRows
				

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function

#End Region

#Region "Delete Methods"

		''' <summary>
		''' This method delete record from g_InventoryCategory table on the basis of primary key.
		''' </summary>
		''' ''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to delete. Cannot be null.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Delete(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory) As Int32

			Return Delete(g_inventorycategory, Nothing, Nothing, String.Empty)

		End Function

		''' <summary>
		''' This method delete record from g_InventoryCategory table on the basis of primary key.
		''' </summary>
		''' ''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to delete. Cannot be null.</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Delete(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal transaction As DbTransaction) As Int32

			Return Delete(g_inventorycategory, Nothing, transaction, String.Empty)

		End Function

		''' <summary>
		''' This method delete record from g_InventoryCategory table on the basis of primary key.
		''' </summary>
		''' ''' <param name="g_inventorycategory">Entity object of table 'g_InventoryCategory' to delete. Cannot be null.</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Delete(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Return Delete(g_inventorycategory, Nothing, transaction, connectionStringName)

		End Function

		''' <summary>
		''' This method delete record(s) from g_InventoryCategory table based on where condition.
		''' </summary>
		''' <param name="criteria">criteria. Where condition in sql delete command</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Delete(ByVal criteria As String) As Int32

			Return Delete(Nothing, criteria, Nothing, String.Empty)

		End Function

		''' <summary>
		''' This method delete record(s) from g_InventoryCategory table based on where condition.
		''' </summary>
		''' <param name="criteria">criteria. Where condition in sql delete command</param>
		''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

			Return Delete(Nothing, criteria, Nothing, connectionStringName)

		End Function

		''' <summary>
		''' This method delete record(s) from g_InventoryCategory table based on where condition.
		''' </summary>
		''' <param name="criteria">criteria. Where condition in sql delete command</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

			Return Delete(Nothing, criteria, transaction, String.Empty)

		End Function

		''' <summary>
		''' This method delete record(s) from g_InventoryCategory table based on where condition.
		''' </summary>
		''' <param name="criteria">criteria. Where condition in sql delete command</param>
		''' <param name="transaction">DbTransaction object. A transaction to execute. Can be a null reference.</param>
		''' <param name="connectionStringName">ConnectionStringName is used as key for getting connection string from config file, DatabaseFactory.CreateDatabase() method uses connection string name in config file. If no connection string name is specified, then CreateDatabase uses the default database configured. The key must match with the one defined in the source configuration file.</param>
		Public Shared Function Delete(ByVal g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			'Get Database from connection stringName
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim sqlCommand As StringBuilder = New StringBuilder
			Dim dbCommand As DbCommand
			sqlCommand.AppendFormat("delete from g_InventoryCategory")
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where InventoryCategoryId =  {0}", db.BuildParameterName("InventoryCategoryId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, g_inventorycategory.InventoryCategoryId)
			End If

			Try
				Dim result As Integer
				If transaction Is Nothing Then
					result = db.ExecuteNonQuery(dbCommand)
				Else
					result = db.ExecuteNonQuery(dbCommand, transaction)
				End If
				Return result

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function

#End Region

#Region "Select Methods"

		''' <summary>
		''' This method select records from the g_InventoryCategory table based on the where condition passed to it.
		''' </summary>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.g_InventoryCategory)

			Dim sql As String = "select * from g_InventoryCategory"
			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " & criteria
			End If

			'Get Database from connection stringName
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				Return BuildList(dataReader)
				
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try

		End Function


		''' <summary>
		''' This method select all records from g_InventoryCategory table.
		''' </summary>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.g_InventoryCategory)

			'Invoke the overloaded select method with empty criteria
			Return Retrieve(String.Empty, String.Empty)

		End Function

		''' <summary>
		''' This method select records from the g_InventoryCategory table based on the where condition passed to it.
		''' </summary>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.g_InventoryCategory)

			'Invoke the overloaded select method with specified parameters
			Return Retrieve(criteria, String.Empty)

		End Function

		''' <summary>
		''' This method select a record from the g_InventoryCategory table based on primary key.
		''' </summary>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function RetrieveByKey(ByVal inventorycategoryid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.g_InventoryCategory

			'Invoke the overloaded select method with specified parameters
			Dim list As List(Of Pelravia.Bank.Model.g_InventoryCategory) = Retrieve(String.Format("InventoryCategoryId = {0}", inventorycategoryid), connectionStringName)

			If list.Count = 0 Then
				Return Nothing
			End If

			Return list(0)

		End Function

		''' <summary>
		''' This method select a record from the g_InventoryCategory table based on primary key.
		''' </summary>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function RetrieveByKey(ByVal inventorycategoryid As Integer) As Pelravia.Bank.Model.g_InventoryCategory

			'Invoke the overloaded select method with specified parameters
			Return RetrieveByKey(inventorycategoryid, String.Empty)

		End Function


#End Region

#Region "BuildList Method"

		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.g_InventoryCategory)

			Dim g_inventorycategoryList As New List(Of Pelravia.Bank.Model.g_InventoryCategory)()

			While dataReader.Read()

				Dim g_inventorycategory As New Pelravia.Bank.Model.g_InventoryCategory()

					If Not IsDBNull(dataReader("InventoryCategoryId")) Then _
							g_inventorycategory.InventoryCategoryId = CType(dataReader("InventoryCategoryId"), Integer)

					If Not IsDBNull(dataReader("Name")) Then _
							g_inventorycategory.Name = CType(dataReader("Name"), String)

					If Not IsDBNull(dataReader("Type")) Then _
							g_inventorycategory.Type = CType(dataReader("Type"), Boolean)

					If Not IsDBNull(dataReader("AccountHeadId")) Then _
							g_inventorycategory.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)

					If Not IsDBNull(dataReader("CreatedBy")) Then _
							g_inventorycategory.CreatedBy = CType(dataReader("CreatedBy"), Integer)

					If Not IsDBNull(dataReader("CreatedOn")) Then _
							g_inventorycategory.CreatedOn = CType(dataReader("CreatedOn"), DateTime)

					If Not IsDBNull(dataReader("LastModifiedBy")) Then _
							g_inventorycategory.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)

					If Not IsDBNull(dataReader("LastModifiedOn")) Then _
							g_inventorycategory.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)


				g_inventorycategoryList.Add(g_inventorycategory)

			End While

			Return g_inventorycategoryList
			
		End Function

		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.g_InventoryCategory)
			
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			
			Dim g_inventorycategoryList As List(Of Pelravia.Bank.Model.g_InventoryCategory) = New List(Of Pelravia.Bank.Model.g_InventoryCategory)
			Dim g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory = New Pelravia.Bank.Model.g_InventoryCategory()
			Dim properties() As System.Reflection.PropertyInfo = g_inventorycategory.GetType().GetProperties()
			Dim dr As DataRow

			For i As Integer = 0 To dt.Rows.Count - 1 Step 1
				dr = dt.Rows(i)
				g_inventorycategory = New Pelravia.Bank.Model.g_InventoryCategory()
				For Each field As System.Reflection.PropertyInfo In properties
					If dr(field.Name) Is DBNull.Value Then
						field.SetValue(g_inventorycategory, Nothing, Nothing)
					Else
						field.SetValue(g_inventorycategory, dr(field.Name), Nothing)
					End If
				Next
				g_inventorycategoryList.Add(g_inventorycategory)
			Next

			g_inventorycategory = Nothing
			properties = Nothing

			Return g_inventorycategoryList
			
		End Function

		''' <summary>
		''' Creates a data table based on List of Custom object of g_InventoryCategory class
		''' </summary>
		''' <param name="g_inventorycategoryList">List of Custom object to convert.</param>
		''' <remarks>g_InventoryCategory</remarks>
		Public Shared Function ToDataTable(ByVal g_inventorycategoryList As List(Of Pelravia.Bank.Model.g_InventoryCategory)) As DataTable
			
			'Return without creating datatable if list is empty
			If g_inventorycategoryList.Count = 0 Then
				Return Nothing
			End If
			Dim properties() As System.Reflection.PropertyInfo = g_inventorycategoryList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable
			For i As Integer = 0 To properties.Length - 1 Step 1
				Dim [property] As System.Reflection.PropertyInfo = properties(i)
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring( [property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
			Next

			Dim dr As DataRow
			For i As Integer = 0 To g_inventorycategoryList.Count - 1 Step 1
				Dim g_inventorycategory As Pelravia.Bank.Model.g_InventoryCategory = g_inventorycategoryList(i)
				dr = dt.NewRow()
				For j As Integer = 0 To properties.Length - 1 Step 1
					Dim [property] As System.Reflection.PropertyInfo = properties(j)
					If [property].GetValue(g_inventorycategory, Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(g_inventorycategory, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next

			dr = Nothing
			properties = Nothing
			Return dt
			
		End Function

#End Region
	End Class

End Namespace
