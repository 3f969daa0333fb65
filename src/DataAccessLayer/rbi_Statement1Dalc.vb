Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Reflection

Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer

	'''<summary>
	''' This class is designed to handle the data access for the Pelravia.Bank.Model.rbi_Statement1 business entity
	''' </summary>
Public Class rbi_Statement1Dalc

    ''' <summary>
	''' Inserts a Pelravia.Bank.Model.rbi_Statement1 object into the database 
	''' </summary>
	''' <param name="rbi_statement1"></param>
    Public Shared Sub Insert(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1)
        Dim StatementId As Integer = 0
        Insert(rbi_statement1, Nothing, String.Empty, StatementId)
    End Sub

	''' <summary>
	''' Inserts a Pelravia.Bank.Model.rbi_Statement1 object into the database 
	''' </summary>
	''' <param name="rbi_statement1"></param>
	''' <param name="connectionStringName"></param>
    Public Shared Sub Insert(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal connectionStringName As String)
        Dim StatementId As Integer = 0
        Insert(rbi_statement1, Nothing, connectionStringName, StatementId)
    End Sub

	''' <summary>
	''' Inserts a Pelravia.Bank.Model.rbi_Statement1 object into the database
    ''' and returns the newly created id.
	''' </summary>
    ''' <param name="rbi_statement1"></param>
	''' <param name="StatementId"></param>
    Public Shared Sub Insert(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByRef StatementId As Integer)
        Insert(rbi_statement1, Nothing, String.Empty, StatementId)
    End Sub

	''' <summary>
	''' Inserts a Pelravia.Bank.Model.rbi_Statement1 object into the database
    ''' and returns the newly created id.
    ''' </summary>
    ''' <param name="rbi_statement1"></param>
    ''' <param name="connectionStringName"></param>
	''' <param name="StatementId"></param>
    Public Shared Sub Insert(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal connectionStringName As String, ByRef StatementId As Integer)
        Insert(rbi_statement1, Nothing, connectionStringName, StatementId)
    End Sub

	''' <summary>
	''' Inserts a Pelravia.Bank.Model.rbi_Statement1 object into the database
    ''' and returns the newly created id.
    ''' </summary>
    ''' <param name="rbi_statement1"></param>
    ''' <param name="transaction"></param><param name="StatementId"></param>
    Public Shared Sub Insert(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal transaction As DbTransaction, ByRef StatementId As Integer)
        Insert(rbi_statement1, transaction, String.Empty, StatementId)
    End Sub

	''' <summary>
	''' Inserts a Pelravia.Bank.Model.rbi_Statement1 object into the database
    ''' using the given DbTransaction.
    ''' </summary>
    ''' <param name="rbi_statement1"></param>
    ''' <param name="transaction"></param>
    Public Shared Sub Insert(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim StatementId As Integer = 0
        Insert(rbi_statement1, transaction, connectionStringName, StatementId)
    End Sub

	''' <summary>
	''' Inserts a Pelravia.Bank.Model.rbi_Statement1 object into the database 
	''' using the given DbTransaction.
	''' </summary>
	''' <param name="rbi_statement1"></param>
	''' <param name="transaction"></param>
    Public Shared Sub Insert(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal transaction As DbTransaction)
        Dim StatementId As Integer = 0
        Insert(rbi_statement1, transaction, String.Empty, StatementId)
    End Sub

	''' <summary>
	''' Inserts a Pelravia.Bank.Model.rbi_Statement1 object into the database 
	''' using the given DbTransaction
	''' and returns the newly created id.
	''' </summary>
    ''' <param name="rbi_statement1"></param>
    ''' <param name="transaction"></param>
    ''' <param name="connectionStringName"></param>
    ''' <param name="StatementId">returns newly inserted id.</param>
    Public Shared Sub Insert(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StatementId As Integer)
        Dim genericDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
		Dim genericDbCommand As DbCommand

        Dim sqlCommand As String

		Dim var As Object
		
        Dim sql As New StringBuilder()
        sql.Append("insert into rbi_Statement1(")
        sql.Append("[BlockNo], [Caption], [ParentStatementId], [SequenceNo], [IsBold], [IsFormula], [ParamValue]")
        sql.Append(") values( ")
        sql.AppendFormat("{0}", genericDatabase.BuildParameterName("BlockNo"))
        sql.AppendFormat(",{0}", genericDatabase.BuildParameterName("Caption"))
        sql.AppendFormat(",{0}", genericDatabase.BuildParameterName("ParentStatementId"))
        sql.AppendFormat(",{0}", genericDatabase.BuildParameterName("SequenceNo"))
        sql.AppendFormat(",{0}", genericDatabase.BuildParameterName("IsBold"))
        sql.AppendFormat(",{0}", genericDatabase.BuildParameterName("IsFormula"))
        sql.AppendFormat(",{0}", genericDatabase.BuildParameterName("ParamValue"))
		sql.Append(")")

		sql.Append(" select scope_identity()")
        sqlCommand = sql.ToString()

        genericDbCommand = genericDatabase.GetSqlStringCommand(sqlCommand)

		If rbi_statement1.BlockNo.HasValue Then
			var = rbi_statement1.BlockNo
		Else
			var = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("BlockNo"), DbType.Int32, var)
		If rbi_statement1.Caption IsNot Nothing Then
			var = rbi_statement1.Caption
		Else
			var = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("Caption"), DbType.String, var)
		If rbi_statement1.ParentStatementId.HasValue Then
			var = rbi_statement1.ParentStatementId
		Else
			var = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ParentStatementId"), DbType.Int32, var)
		If rbi_statement1.SequenceNo.HasValue Then
			var = rbi_statement1.SequenceNo
		Else
			var = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("SequenceNo"), DbType.Int32, var)
		If rbi_statement1.IsBold.HasValue Then
			var = rbi_statement1.IsBold
		Else
			var = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("IsBold"), DbType.Int32, var)
		If rbi_statement1.IsFormula.HasValue Then
			var = rbi_statement1.IsFormula
		Else
			var = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("IsFormula"), DbType.Int32, var)
		If rbi_statement1.ParamValue IsNot Nothing Then
			var = rbi_statement1.ParamValue
		Else
			var = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ParamValue"), DbType.String, var)
        
		Try
            If transaction Is Nothing Then
                StatementId = CInt(genericDatabase.ExecuteScalar(genericDbCommand))
			Else
                StatementId = CInt(genericDatabase.ExecuteScalar(genericDbCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not genericDbCommand.Connection Is Nothing AndAlso _
			genericDbCommand.Connection.State = ConnectionState.Open Then
				genericDbCommand.Connection.Close()
			End If
		End Try
    End Sub

	''' <summary>
	''' Updates a Pelravia.Bank.Model.rbi_Statement1 object in the database.
	''' </summary>
	''' <param name="rbi_statement1"></param>
	Public Shared Function Update(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1) As Integer
		Return Update(rbi_statement1, Nothing, Nothing, String.Empty)
	End Function
	
	''' <summary>
	''' Updates a Pelravia.Bank.Model.rbi_Statement1 object in the database.
    ''' using the given DbTransaction.
	''' </summary>
    ''' <param name="rbi_statement1"></param>
    ''' <param name="transaction"></param>
	Public Shared Function Update(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal transaction As DbTransaction) As Integer
		Return Update(rbi_statement1, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a Pelravia.Bank.Model.rbi_Statement1 object in the database.
	''' using the given DbTransaction.
	''' </summary>
	''' <param name="rbi_statement1"></param>
	''' <param name="transaction"></param>
	''' <param name="connectionStringName"></param>
	Public Shared Function Update(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(rbi_statement1, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Updates a Pelravia.Bank.Model.rbi_Statement1 object in the database.
	''' It uses the given criteria to set the fields.
	''' </summary>
	''' <param name="rbi_statement1"></param>
	''' <param name="criteria"></param>
	Public Shared Function Update(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal criteria As String) As Integer
		Return Update(rbi_statement1, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Updates a Pelravia.Bank.Model.rbi_Statement1 object in the database.
	''' It uses the given criteria to set the fields.
	''' </summary>
	''' <param name="rbi_statement1"></param>
	''' <param name="criteria"></param>
	''' <param name="connectionStringName"></param>
	Public Shared Function Update(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(rbi_statement1, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Updates a Pelravia.Bank.Model.rbi_Statement1 object in the database.
    ''' It uses the given criteria to set the fields.
    ''' using the given DbTransaction.
	''' </summary>
    ''' <param name="rbi_statement1"></param>
    ''' <param name="criteria"></param>
    ''' <param name="transaction"></param>
	Public Shared Function Update(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(rbi_statement1, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a Pelravia.Bank.Model.rbi_Statement1 object in the database.
    ''' It uses the given criteria to set the fields. 
    ''' The database is resolved from the connectionStringName.
    ''' using the given DbTransaction.
    ''' </summary>
    ''' <param name="rbi_statement1"></param>
    ''' <param name="criteria"></param>
    ''' <param name="transaction"></param>
    ''' <param name="connectionStringName"></param>
    Public Shared Function Update(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim genericDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		Dim genericDbCommand As DbCommand
        Dim sql As New StringBuilder()
        If rbi_statement1.BlockNo.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("BlockNo = {0}", genericDatabase.BuildParameterName("BlockNo"))
        End If
        If rbi_statement1.Caption IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Caption = {0}", genericDatabase.BuildParameterName("Caption"))
        End If
        If rbi_statement1.ParentStatementId.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ParentStatementId = {0}", genericDatabase.BuildParameterName("ParentStatementId"))
        End If
        If rbi_statement1.SequenceNo.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("SequenceNo = {0}", genericDatabase.BuildParameterName("SequenceNo"))
        End If
        If rbi_statement1.IsBold.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("IsBold = {0}", genericDatabase.BuildParameterName("IsBold"))
        End If
        If rbi_statement1.IsFormula.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("IsFormula = {0}", genericDatabase.BuildParameterName("IsFormula"))
        End If
        If rbi_statement1.ParamValue IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ParamValue = {0}", genericDatabase.BuildParameterName("ParamValue"))
        End If
        If sql.Length = 0 Then
            Return 0
        End If
		If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat("  where  StatementId = {0}", genericDatabase.BuildParameterName("StatementId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If
		sql.Insert(0, "update rbi_Statement1 set ")

		Dim sqlCommand As String = sql.ToString()

        genericDbCommand = genericDatabase.GetSqlStringCommand(sqlCommand)
        If rbi_statement1.BlockNo.HasValue Then
            If rbi_statement1.BlockNo.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("BlockNo"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("BlockNo"), DbType.Int32, rbi_statement1.BlockNo)
            End If
        End If
        If rbi_statement1.Caption IsNot Nothing Then
            genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("Caption"), DbType.String, rbi_statement1.Caption)
        End If
        If rbi_statement1.ParentStatementId.HasValue Then
            If rbi_statement1.ParentStatementId.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ParentStatementId"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ParentStatementId"), DbType.Int32, rbi_statement1.ParentStatementId)
            End If
        End If
        If rbi_statement1.SequenceNo.HasValue Then
            If rbi_statement1.SequenceNo.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("SequenceNo"), DbType.Int32, rbi_statement1.SequenceNo)
            End If
        End If
        If rbi_statement1.IsBold.HasValue Then
            If rbi_statement1.IsBold.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("IsBold"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("IsBold"), DbType.Int32, rbi_statement1.IsBold)
            End If
        End If
        If rbi_statement1.IsFormula.HasValue Then
            If rbi_statement1.IsFormula.Value = Integer.MinValue Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("IsFormula"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("IsFormula"), DbType.Int32, rbi_statement1.IsFormula)
            End If
        End If
        If rbi_statement1.ParamValue IsNot Nothing Then
            genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ParamValue"), DbType.String, rbi_statement1.ParamValue)
        End If
		If String.IsNullOrEmpty(criteria) Then
			genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("StatementId"), DbType.Int32, rbi_statement1.StatementId)
		End If

		Try
            If transaction Is Nothing Then
                Return genericDatabase.ExecuteNonQuery(genericDbCommand)
            Else
                Return genericDatabase.ExecuteNonQuery(genericDbCommand, transaction)
            End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not genericDbCommand.Connection Is Nothing AndAlso _
				genericDbCommand.Connection.State = ConnectionState.Open Then
				genericDbCommand.Connection.Close()
            End If
        End Try
	End Function

	''' <summary>
	''' Deletes a Pelravia.Bank.Model.rbi_Statement1 object from the database.
	''' </summary>
	''' <param name="rbi_statement1"></param>
	Public Shared Function Delete(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1) As Integer
		Return Delete(rbi_statement1, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes a Pelravia.Bank.Model.rbi_Statement1 object from the database.
	''' using the given DbTransaction
	''' </summary>
    ''' <param name="rbi_statement1"></param>
    ''' <param name="transaction"></param>
	Public Shared Function Delete(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal transaction As DbTransaction) As Integer
		Return Delete(rbi_statement1, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes a Pelravia.Bank.Model.rbi_Statement1 object from the database.
    ''' using the given DbTransaction
    ''' </summary>
    ''' <param name="rbi_statement1"></param>
	''' <param name="transaction"></param>
	''' <param name="connectionStringName"></param>
	Public Shared Function Delete(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(rbi_statement1, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Deletes a Pelravia.Bank.Model.rbi_Statement1 object from the database based on the given criteria.
	''' </summary>
	''' <param name="criteria"></param>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes a Pelravia.Bank.Model.rbi_Statement1 object from the database based on the given criteria.
	''' </summary>
	''' <param name="criteria"></param>
	''' <param name="connectionStringName"></param>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Deletes a Pelravia.Bank.Model.rbi_Statement1 object from the database based on the given criteria.
    ''' using the given DbTransaction
    ''' </summary>
    ''' <param name="criteria"></param>
	''' <param name="transaction"></param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes a Pelravia.Bank.Model.rbi_Statement1 object from the database based on the given criteria.
    ''' using the given DbTransaction
    ''' </summary>
    ''' <param name="criteria"></param>
    ''' <param name="transaction"></param>
	''' <param name="connectionStringName"></param>
	Public Shared Function Delete(ByVal rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim genericDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		Dim genericDbCommand As DbCommand

        Dim sql As New StringBuilder()
		sql.AppendFormat("delete from rbi_Statement1")
		If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat(" where StatementId =  {0}", genericDatabase.BuildParameterName("StatementId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If
		
		Dim sqlCommand As String = sql.ToString()

        genericDbCommand = genericDatabase.GetSqlStringCommand(sqlCommand)
        If String.IsNullOrEmpty(criteria) Then
            genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("StatementId"), DbType.Int32, rbi_statement1.StatementId)
        End If

		Try
            If transaction Is Nothing Then
                Return genericDatabase.ExecuteNonQuery(genericDbCommand)
            Else
                Return genericDatabase.ExecuteNonQuery(genericDbCommand, transaction)
            End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not genericDbCommand.Connection Is Nothing AndAlso _
			genericDbCommand.Connection.State = ConnectionState.Open Then
				genericDbCommand.Connection.Close()
			End If
		End Try
	End Function


	''' <summary>
	''' Retrieves a list of Pelravia.Bank.Model.rbi_Statement1 objects.
	''' </summary>
	''' <param name="criteria"></param>
	''' <param name="connectionStringName"></param>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.rbi_Statement1)

        Dim sql As String = "select * from rbi_Statement1"

        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " + criteria
        End If

        Dim genericDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		Dim reader As IDataReader = Nothing
        Try
            reader = genericDatabase.ExecuteReader(CommandType.Text, sql)
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not reader Is Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try
    End Function


    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.rbi_Statement1)
        Return Retrieve(String.Empty, String.Empty)
    End Function
	
	''' <summary>
	''' Retrieves a list of Pelravia.Bank.Model.rbi_Statement1 objects.
	''' </summary>
	''' <param name="criteria"></param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.rbi_Statement1)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a unique Pelravia.Bank.Model.rbi_Statement1 object.
    ''' </summary>
    ''' <param name="statementid"></param>
    ''' <param name="connectionStringName"></param>
    Public Shared Function RetrieveByKey(ByVal statementid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.rbi_Statement1
        Dim criteria As String = String.Format("StatementId = {0}", statementid, connectionStringName)
		Dim rbi_statement1List As List(Of Pelravia.Bank.Model.rbi_Statement1) = Retrieve(criteria, connectionStringName)

		If rbi_statement1List.Count = 0 Then
			Return Nothing
		End If

		Return rbi_statement1List(0)

	End Function


    Public Shared Function RetrieveByKey(ByVal statementid As Integer) As Pelravia.Bank.Model.rbi_Statement1
        Return RetrieveByKey(statementid, String.Empty)
	End Function

	''' <summary>
	''' The whole purpose of this class is convert IDataReader to List of objects.
	''' So i put the conversion logic in a static function.
	''' </summary>
	''' <param name="dataReader"></param>
	Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.rbi_Statement1)
		Dim rbi_statement1List As New List(Of Pelravia.Bank.Model.rbi_Statement1)()

		Do While dataReader.Read()
			Dim rbi_statement1 As New Pelravia.Bank.Model.rbi_Statement1()
			If Not IsDBNull(dataReader("StatementId")) Then
				rbi_statement1.StatementId = CInt(dataReader("StatementId"))
			End If
			If Not IsDBNull(dataReader("BlockNo")) Then
				rbi_statement1.BlockNo = CInt(dataReader("BlockNo"))
			End If
			If Not IsDBNull(dataReader("Caption")) Then
				rbi_statement1.Caption = CStr(dataReader("Caption"))
			End If
			If Not IsDBNull(dataReader("ParentStatementId")) Then
				rbi_statement1.ParentStatementId = CInt(dataReader("ParentStatementId"))
			End If
			If Not IsDBNull(dataReader("SequenceNo")) Then
				rbi_statement1.SequenceNo = CInt(dataReader("SequenceNo"))
			End If
			If Not IsDBNull(dataReader("IsBold")) Then
				rbi_statement1.IsBold = CInt(dataReader("IsBold"))
			End If
			If Not IsDBNull(dataReader("IsFormula")) Then
				rbi_statement1.IsFormula = CInt(dataReader("IsFormula"))
			End If
			If Not IsDBNull(dataReader("ParamValue")) Then
				rbi_statement1.ParamValue = CStr(dataReader("ParamValue"))
			End If
			rbi_statement1List.Add(rbi_statement1)
		Loop

		Return rbi_statement1List
	End Function

	''' <summary>
    ''' for convert data table to list of objects
    ''' </summary>
    ''' <param name="dt"></param>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.rbi_Statement1)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim rbi_statement1List As New List(Of Pelravia.Bank.Model.rbi_Statement1)()
        Dim rbi_statement1 As New Pelravia.Bank.Model.rbi_Statement1()
        Dim propertyInfos As PropertyInfo() = DirectCast(rbi_statement1.GetType().GetProperties(), PropertyInfo())
        Dim row As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            row = dt.Rows(i)
            rbi_statement1 = New Pelravia.Bank.Model.rbi_Statement1()
            For Each info As PropertyInfo In propertyInfos
                If row(info.Name) Is DBNull.Value Then
                    info.SetValue(rbi_statement1, Nothing, Nothing)
                Else
                    info.SetValue(rbi_statement1, row(info.Name), Nothing)
                End If
            Next
            rbi_statement1List.Add(rbi_statement1)
        Next
        rbi_statement1 = Nothing
        propertyInfos = Nothing
        Return rbi_statement1List
    End Function

	''' <summary>
	''' for convert list of objects to data table
	''' </summary>
	''' <param name="rbi_statement1List"></param>
	Public Shared Function ToDataTable(ByVal rbi_statement1List As List(Of Pelravia.Bank.Model.rbi_Statement1)) As DataTable
		If rbi_statement1List.Count = 0 Then
			Return Nothing
        End If
        Dim propertyInfos As PropertyInfo() = DirectCast(rbi_statement1List(0).GetType().GetProperties(), PropertyInfo())
		Dim dt As New DataTable()

		For [integer] As Integer = 0 To propertyInfos.Length - 1
			Dim info As PropertyInfo = propertyInfos([integer])
			If info.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(info.Name, _
				System.Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
			End If
		Next

		Dim row As DataRow
		For i As Integer = 0 To rbi_statement1List.Count - 1
			Dim rbi_statement1 As Pelravia.Bank.Model.rbi_Statement1 = rbi_statement1List(i)
			row = dt.NewRow()
			For j As Integer = 0 To propertyInfos.Length - 1
                Dim info As PropertyInfo = propertyInfos(j)
				If info.GetValue(rbi_statement1, Nothing) Is Nothing Then
					row(info.Name) = DBNull.Value
				Else
					row(info.Name) = info.GetValue(rbi_statement1, Nothing)
				End If
			Next
			dt.Rows.Add(row)
		Next
		row = Nothing
		propertyInfos = Nothing
		Return dt
	End Function

End Class 
End Namespace
