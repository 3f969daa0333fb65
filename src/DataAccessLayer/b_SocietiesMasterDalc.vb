#Region "Namespace"
Imports System
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports System.Data
Imports System.Resources
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
Public Class b_SocietiesMasterDalc




#Region "Insert Overloads"

	''''
	'''' Insertn operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to insert</param>
	Public Shared Sub Insert(ByVal b_societiesmaster As b_SocietiesMaster)

        Dim SocietyId As Integer = Nothing
        Insert(b_societiesmaster, Nothing, String.Empty, SocietyId)

	End Sub


    Public Shared Sub Insert(ByVal b_societiesmaster As b_SocietiesMaster, ByVal connectionStringName As String)
        Dim SocietyId As Integer = Nothing
        Insert(b_societiesmaster, Nothing, connectionStringName, SocietyId)
    End Sub
#Region "Custom Code Section"

#End Region


    Public Shared Sub Insert(ByVal b_societiesmaster As b_SocietiesMaster, ByRef SocietyId As Integer)

        Insert(b_societiesmaster, Nothing, String.Empty, SocietyId)

    End Sub

    Public Shared Sub Insert(ByVal b_societiesmaster As b_SocietiesMaster, ByVal connectionStringName As String, ByRef SocietyId As Integer)

        Insert(b_societiesmaster, Nothing, connectionStringName, SocietyId)

    End Sub

    Public Shared Sub Insert(ByVal b_societiesmaster As b_SocietiesMaster, ByVal transaction As DbTransaction, ByRef SocietyId As Integer)

        Insert(b_societiesmaster, transaction, String.Empty, SocietyId)

    End Sub



    Public Shared Sub Insert(ByVal b_societiesmaster As b_SocietiesMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim SocietyId As Integer = Nothing
        Insert(b_societiesmaster, transaction, connectionStringName, SocietyId)
    End Sub
    Public Shared Sub Insert(ByVal b_societiesmaster As b_SocietiesMaster, ByVal transaction As DbTransaction)
        Dim SocietyId As Integer = Nothing
        Insert(b_societiesmaster, transaction, String.Empty, SocietyId)
    End Sub

	''''
	'''' Insertn operation on Model.b_SocietiesMaster object 
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to insert</param>
	'''' <param name="transaction">Any transaction which is running, pass null if not</param>
    Public Shared Sub Insert(ByVal b_societiesmaster As b_SocietiesMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SocietyId As Integer)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCmd As DbCommand
        Dim sbSqlQuery As StringBuilder = New StringBuilder()

        sbSqlQuery.Append("insert into b_SocietiesMaster(")
        sbSqlQuery.Append("[SocietyName], [RegistrationNo], [RegistrationDate], [SocietyType], [Societysize], [NoofMembers], [Address1], [Address2], [Address3], [ContactNo], [Status], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sbSqlQuery.Append(") values( ")

        ' For Sql Server the parameter name is specified as @paramName
        ' For Oracle this is going to be :paramName
        ' By using the Database.BuildParameterName function you can create
        ' the parameter name in a database agnostic way for your SQL Statements
        sbSqlQuery.AppendFormat("{0}", db.BuildParameterName("SocietyName"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("RegistrationNo"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("RegistrationDate"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("SocietyType"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("Societysize"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("NoofMembers"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address1"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address2"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address3"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("ContactNo"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sbSqlQuery.Append(")")
        sbSqlQuery.Append(" select scope_identity()")
        sqlCmd = db.GetSqlStringCommand(sbSqlQuery.ToString())

        ' A Model/Domain object contains all the values of the record to be 
        ' insertd. In case a field is not provided with a value, an exception 
        ' gets thrown. This is to ensure that an accidental DB NULL is not inserted
        ' to a field not meant to be left blank. 
        ' Generator is now intelligent - if a field has a valid DEFAULT specified at
        ' database, generator only generates the required code for it. This ensures
        ' that if there is no value provided for a field, then a runtime 
        ' exception is not thrown and the default value gets inserted

        Dim paramValue As Object

        If b_societiesmaster.SocietyName IsNot Nothing Then
            paramValue = b_societiesmaster.SocietyName
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("SocietyName"), DbType.String, paramValue)


        If b_societiesmaster.RegistrationNo IsNot Nothing Then
            paramValue = b_societiesmaster.RegistrationNo
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("RegistrationNo"), DbType.String, paramValue)


        If b_societiesmaster.RegistrationDate IsNot Nothing Then
            paramValue = b_societiesmaster.RegistrationDate
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("RegistrationDate"), DbType.DateTime, paramValue)


        If b_societiesmaster.SocietyType IsNot Nothing Then
            paramValue = b_societiesmaster.SocietyType
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("SocietyType"), DbType.Int32, paramValue)


        If b_societiesmaster.Societysize IsNot Nothing Then
            paramValue = b_societiesmaster.Societysize
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("Societysize"), DbType.Int32, paramValue)


        If b_societiesmaster.NoofMembers IsNot Nothing Then
            paramValue = b_societiesmaster.NoofMembers
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("NoofMembers"), DbType.Int32, paramValue)


        If b_societiesmaster.Address1 IsNot Nothing Then
            paramValue = b_societiesmaster.Address1
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("Address1"), DbType.String, paramValue)


        If b_societiesmaster.Address2 IsNot Nothing Then
            paramValue = b_societiesmaster.Address2
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("Address2"), DbType.String, paramValue)


        If b_societiesmaster.Address3 IsNot Nothing Then
            paramValue = b_societiesmaster.Address3
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("Address3"), DbType.String, paramValue)


        If b_societiesmaster.ContactNo IsNot Nothing Then
            paramValue = b_societiesmaster.ContactNo
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("ContactNo"), DbType.String, paramValue)


        If b_societiesmaster.Status IsNot Nothing Then
            paramValue = b_societiesmaster.Status
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("Status"), DbType.Int32, paramValue)


        If b_societiesmaster.CreatedBy IsNot Nothing Then
            paramValue = b_societiesmaster.CreatedBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)


        If b_societiesmaster.CreatedOn IsNot Nothing Then
            paramValue = b_societiesmaster.CreatedOn
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)


        If b_societiesmaster.LastModifyBy IsNot Nothing Then
            paramValue = b_societiesmaster.LastModifyBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)


        If b_societiesmaster.LastModifiedOn IsNot Nothing Then
            paramValue = b_societiesmaster.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


        Try
            If transaction Is Nothing Then
                SocietyId = CInt(db.ExecuteScalar(sqlCmd))
            Else
                SocietyId = CInt(db.ExecuteScalar(sqlCmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing _
            AndAlso sqlCmd.Connection IsNot Nothing _
            AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                sqlCmd.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update Overloads"

	''''
	'''' Update operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to update</param>
	Public Shared Function Update(ByVal b_societiesmaster As b_SocietiesMaster) As Integer

		Dim result As Integer = Update(b_societiesmaster, Nothing, Nothing, String.Empty)
		Return result

	End Function

	''''
	'''' Update operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to update</param>
	'''' <param name="transaction">Any transaction which is running, pass null if not</param>
	Public Shared Function Update(ByVal b_societiesmaster As b_SocietiesMaster, ByVal transaction As DbTransaction) As Integer

		Dim result As Integer = Update(b_societiesmaster, Nothing, transaction, String.Empty)
		Return result

    End Function

    Public Shared Function Update(ByVal b_societiesmaster As b_SocietiesMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim result As Integer = Update(b_societiesmaster, Nothing, transaction, connectionStringName)
        Return result

    End Function


	''''
	'''' Update operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to update</param>
	'''' <param name="criteria">input criteria used to update specific records</param>
	Public Shared Function Update(ByVal b_societiesmaster As b_SocietiesMaster, ByVal criteria As String) As Integer

		Dim result As Integer = Update(b_societiesmaster, criteria, Nothing, String.Empty)
		Return result

	End Function

    Public Shared Function Update(ByVal b_societiesmaster As b_SocietiesMaster, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim result As Integer = Update(b_societiesmaster, criteria, Nothing, connectionStringName)
        Return result

    End Function

	''''
	'''' Update operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to update</param>
	'''' <param name="criteria">input criteria used to update specific records</param>
	'''' <param name="transaction">Any transaction which is running, pass null if not</param>
	Public Shared Function Update(ByVal b_societiesmaster As b_SocietiesMaster, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Dim result As Integer = Update(b_societiesmaster, criteria, transaction, String.Empty)
		Return result

	End Function
#Region "Custom Code Section"

#End Region
	''''
	'''' Update operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to update</param>
	'''' <param name="criteria">input criteria used to update specific records</param>
	'''' <param name="transaction">Any transaction which is running, pass null if not</param>
    Public Shared Function Update(ByVal b_societiesmaster As b_SocietiesMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		' Create the database object, passing the connection string name from the configuration
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		Dim sqlCmd As DbCommand
		Dim setClause As StringBuilder = New StringBuilder()

		' Build the SET clause used in the SQL Update statement. We will add the field if the corresponding property
		' in the param b_societiesmaster is specified by the caller. This will ensure that the UPDATE statement
		' only updates the fields for which valid values were provided.

		If b_societiesmaster.SocietyName IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("SocietyName = {0}", db.BuildParameterName("SocietyName"))
		End If

		If b_societiesmaster.RegistrationNo IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("RegistrationNo = {0}", db.BuildParameterName("RegistrationNo"))
		End If

		If b_societiesmaster.RegistrationDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("RegistrationDate = {0}", db.BuildParameterName("RegistrationDate"))
		End If

		If b_societiesmaster.SocietyType IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("SocietyType = {0}", db.BuildParameterName("SocietyType"))
		End If

		If b_societiesmaster.Societysize IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("Societysize = {0}", db.BuildParameterName("Societysize"))
		End If

		If b_societiesmaster.NoofMembers IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("NoofMembers = {0}", db.BuildParameterName("NoofMembers"))
		End If

		If b_societiesmaster.Address1 IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("Address1 = {0}", db.BuildParameterName("Address1"))
		End If

		If b_societiesmaster.Address2 IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("Address2 = {0}", db.BuildParameterName("Address2"))
		End If

		If b_societiesmaster.Address3 IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("Address3 = {0}", db.BuildParameterName("Address3"))
		End If

		If b_societiesmaster.ContactNo IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("ContactNo = {0}", db.BuildParameterName("ContactNo"))
		End If

		If b_societiesmaster.Status IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
		End If

		If b_societiesmaster.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If b_societiesmaster.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If b_societiesmaster.LastModifyBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
		End If

		If b_societiesmaster.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(setClause.ToString()) Then
				setClause.Append(", ")
			End If
			setClause.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		If setClause.Length = 0 Then
			Return 0
		End If

		If (String.IsNullOrEmpty(criteria)) Then
			setClause.AppendFormat("  where  SocietyId = {0}", db.BuildParameterName("SocietyId"))
		Else
			setClause.AppendFormat(" where {0}", criteria)
		End If

		' Create the Update SQL Statement by inserting the SET and WHERE clauses
		setClause.Insert(0, "update b_SocietiesMaster set ")

		' Create the Command Object
		sqlCmd = db.GetSqlStringCommand(setClause.ToString())

		' A Model/Domain object contains all the values of the record to be 
		' inserted. In case a field is not provided with a value, an exception 
		' gets thrown. This is to ensure that an accidental DB NULL is not inserted
		' to a field not meant to be left blank. 
		' Generator is now intelligent - if a field has a valid DEFAULT specified at
		' database, generator only generates the required code for it. This ensures
		' that if there is no value provided for a field, then a runtime 
		' exception is not thrown and the default value gets inserted

		If b_societiesmaster.SocietyName IsNot Nothing Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("SocietyName"), DbType.String, b_societiesmaster.SocietyName)
		End If

		If b_societiesmaster.RegistrationNo IsNot Nothing Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("RegistrationNo"), DbType.String, b_societiesmaster.RegistrationNo)
		End If

		If b_societiesmaster.RegistrationDate IsNot Nothing Then

			If b_societiesmaster.RegistrationDate.Value = Nothing Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("RegistrationDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlCmd, db.BuildParameterName("RegistrationDate"), DbType.DateTime, b_societiesmaster.RegistrationDate)
			End If

		End If

		If b_societiesmaster.SocietyType IsNot Nothing Then

			If b_societiesmaster.SocietyType.Value = Integer.MinValue Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("SocietyType"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCmd, db.BuildParameterName("SocietyType"), DbType.Int32, b_societiesmaster.SocietyType)
			End If

		End If

		If b_societiesmaster.Societysize IsNot Nothing Then

			If b_societiesmaster.Societysize.Value = Integer.MinValue Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("Societysize"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCmd, db.BuildParameterName("Societysize"), DbType.Int32, b_societiesmaster.Societysize)
			End If

		End If

		If b_societiesmaster.NoofMembers IsNot Nothing Then

			If b_societiesmaster.NoofMembers.Value = Integer.MinValue Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("NoofMembers"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCmd, db.BuildParameterName("NoofMembers"), DbType.Int32, b_societiesmaster.NoofMembers)
			End If

		End If

		If b_societiesmaster.Address1 IsNot Nothing Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("Address1"), DbType.String, b_societiesmaster.Address1)
		End If

		If b_societiesmaster.Address2 IsNot Nothing Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("Address2"), DbType.String, b_societiesmaster.Address2)
		End If

		If b_societiesmaster.Address3 IsNot Nothing Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("Address3"), DbType.String, b_societiesmaster.Address3)
		End If

		If b_societiesmaster.ContactNo IsNot Nothing Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("ContactNo"), DbType.String, b_societiesmaster.ContactNo)
		End If

		If b_societiesmaster.Status IsNot Nothing Then

			If b_societiesmaster.Status.Value = Integer.MinValue Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCmd, db.BuildParameterName("Status"), DbType.Int32, b_societiesmaster.Status)
			End If

		End If

		If b_societiesmaster.CreatedBy IsNot Nothing Then

			If b_societiesmaster.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_societiesmaster.CreatedBy)
			End If

		End If

		If b_societiesmaster.CreatedOn IsNot Nothing Then

			If b_societiesmaster.CreatedOn.Value = Nothing Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_societiesmaster.CreatedOn)
			End If

		End If

		If b_societiesmaster.LastModifyBy IsNot Nothing Then

			If b_societiesmaster.LastModifyBy.Value = Integer.MinValue Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, b_societiesmaster.LastModifyBy)
			End If

		End If

		If b_societiesmaster.LastModifiedOn IsNot Nothing Then

			If b_societiesmaster.LastModifiedOn.Value = Nothing Then
				db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_societiesmaster.LastModifiedOn)
			End If

		End If

		If (String.IsNullOrEmpty(criteria)) Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("SocietyId"), DbType.Int32, b_societiesmaster.SocietyId)
		End If

		' Finally Execute Non Query & return it's value
		' Wrapping the execution code in a try/catch block
		Try
			Dim result As Integer
			If (transaction Is Nothing) Then
				result = CType(db.ExecuteNonQuery(sqlCmd), Integer)
			Else
				result = CType(db.ExecuteNonQuery(sqlCmd, transaction), Integer)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open) Then
				sqlCmd.Connection.Close()
			End If
		End Try
	End Function


#End Region

#Region "Delete Overloads"

	''''
	'''' Delete operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to delete</param>
	Public Shared Function Delete(ByVal b_societiesmaster As b_SocietiesMaster) As Integer

		Dim result As Integer = Delete(b_societiesmaster, Nothing, Nothing, String.Empty)
		Return result

	End Function

	''''
	'''' Delete operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to delete</param>
	'''' <param name="transaction">Any transaction which is running, pass null if not</param>
	Public Shared Function Delete(ByVal b_societiesmaster As b_SocietiesMaster, ByVal transaction As DbTransaction) As Integer

		Dim result As Integer = Delete(b_societiesmaster, Nothing, transaction, String.Empty)
		Return result

    End Function

    Public Shared Function Delete(ByVal b_societiesmaster As b_SocietiesMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim result As Integer = Delete(b_societiesmaster, Nothing, transaction, connectionStringName)
        Return result

    End Function


	''''
	'''' Delete operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="criteria">input criteria used to delete specific records</param>
	Public Shared Function Delete(ByVal criteria As String) As Integer

		Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
		Return result

	End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return result

    End Function
	''''
	'''' Delete operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="criteria">input criteria used to delete specific records</param>
	'''' <param name="transaction">Any transaction which is running, pass null if not</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
		Return result

	End Function
#Region "Custom Code Section"

#End Region

	''''
	'''' Delete operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="b_societiesmaster">Model.b_SocietiesMaster object to delete</param>
	'''' <param name="criteria">input criteria used to delete specific records</param>
	'''' <param name="transaction">Any transaction which is running, pass null if not</param>
	Public Shared Function Delete(ByVal b_societiesmaster As b_SocietiesMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		' Create the database object, passing the connection string name from the configuration
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		Dim sqlCmd As DbCommand
		Dim sbSqlQuery As StringBuilder = New StringBuilder()

		' Here, we create a delete statement which deletes records
		' depending on the caller's input criteria. 
		' Without a criteria, the record is deleted by the id of the b_societiesmaster object.

		' Note the usage of BuildParameterName function of the Database class
		' This function builds a parameter name that is based on the database in use.
		' For SqlServer databases the parameter name is prefixed with an "@"
		' for Oracle it is a ":"
		' In general you should always use this function to generate a parameter name
		' so that you application remains database agnostic
		sbSqlQuery.AppendFormat("delete from b_SocietiesMaster")
		If (String.IsNullOrEmpty(criteria)) Then
			sbSqlQuery.AppendFormat(" where SocietyId =  {0}", db.BuildParameterName("SocietyId"))
		Else
			sbSqlQuery.AppendFormat(" where {0}", criteria)
		End If

		' Create the Command Object
		sqlCmd = db.GetSqlStringCommand(sbSqlQuery.ToString())

		' We now add the parameters to the command object
		' (a) Either parameters specified through the criteria
		' (b) Parameter from the b_societiesmaster object provided by the user
		If (String.IsNullOrEmpty(criteria)) Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("SocietyId"), DbType.Int32, b_societiesmaster.SocietyId)
		End If

		' Finally Execute Non Query & return it's value
		' Wrapping the execution code in a try/catch block
		Try
			Dim result As Integer
			If (transaction Is Nothing) Then
				result = CType(db.ExecuteNonQuery(sqlCmd), Integer)
			Else
				result = CType(db.ExecuteNonQuery(sqlCmd, transaction), Integer)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open) Then
				sqlCmd.Connection.Close()
			End If
		End Try
	End Function


#End Region

#Region "Retrieve Overloads"
	''''
	'''' Retrieve operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="criteria">input criteria used to fetch specific records</param>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_SocietiesMaster)
		' Create the basic select clause
		Dim sbSqlQuery As String = "select * from b_SocietiesMaster"

		' If an input criteria has been specified, then append the where clause to the select statement
		If Not String.IsNullOrEmpty(criteria) Then
			sbSqlQuery += " where " & criteria
		End If

		' Create the database object, passing the connection string name from the configuration
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

		Try
			' Execute the Query
            dataReader = CType(db.ExecuteReader(CommandType.Text, sbSqlQuery), DbDataReader)

			' Transform what has been retrieved from the Database to the Model Class
			Return BuildList(dataReader)

		Catch ex As Exception
			Throw ex
		Finally
			If (dataReader IsNot Nothing AndAlso dataReader.IsClosed = False) Then
				dataReader.Close()
			End If
		End Try
	End Function
    Public Shared Function Retrieve() As List(Of b_SocietiesMaster)
        Return Retrieve(String.Empty, String.Empty)
    End Function

	''''
	'''' Retrieve operation on Model.b_SocietiesMaster object
	''''
	'''' <param name="criteria">input criteria used to fetch specific records</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_SocietiesMaster)
        Return Retrieve(criteria, String.Empty)
    End Function

	''''
	'''' Retrieve operation to fetch a single record based on the Primary Key
	'''' You can change the Return Type to "Model.b_SocietiesMaster"
	''''
	'''' <param name="societyid">Primary key</param>
    Public Shared Function RetrieveByKey(ByVal societyid As Integer, ByVal connectionStringName As String) As b_SocietiesMaster
        Dim b_societiesmasters As List(Of b_SocietiesMaster) = Retrieve(String.Format("SocietyId = {0}", societyid), connectionStringName)
        If (b_societiesmasters.Count = 0) Then
            Return Nothing
        End If

        Return b_societiesmasters(0)
    End Function
    Public Shared Function RetrieveByKey(ByVal societyid As Integer) As b_SocietiesMaster
        Return RetrieveByKey(societyid, String.Empty)
    End Function

	''''
	'''' Builds a list of Model.b_SocietiesMaster object from the values in a Data Reader
	''''
	'''' <param name="dataReader">Data Reader</param>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_SocietiesMaster)
		Dim result As List(Of b_SocietiesMaster) = New List(Of b_SocietiesMaster)
		Dim b_societiesmaster As b_SocietiesMaster

		Do While dataReader.Read()
			' Create a new instance of the b_SocietiesMaster object
			b_societiesmaster = New b_SocietiesMaster

			' Populate the Properties of the b_SocietiesMaster object, from the Data Reader
			If (Not IsDBNull(dataReader("SocietyId"))) Then
				b_societiesmaster.SocietyId = CInt(dataReader("SocietyId"))
			End If

			If (Not IsDBNull(dataReader("SocietyName"))) Then
				b_societiesmaster.SocietyName = CType(dataReader("SocietyName"), String)
			End If

			If (Not IsDBNull(dataReader("RegistrationNo"))) Then
				b_societiesmaster.RegistrationNo = CType(dataReader("RegistrationNo"), String)
			End If

			If (Not IsDBNull(dataReader("RegistrationDate"))) Then
				b_societiesmaster.RegistrationDate = CDate(dataReader("RegistrationDate"))
			End If

			If (Not IsDBNull(dataReader("SocietyType"))) Then
				b_societiesmaster.SocietyType = CInt(dataReader("SocietyType"))
			End If

			If (Not IsDBNull(dataReader("Societysize"))) Then
				b_societiesmaster.Societysize = CInt(dataReader("Societysize"))
			End If

			If (Not IsDBNull(dataReader("NoofMembers"))) Then
				b_societiesmaster.NoofMembers = CInt(dataReader("NoofMembers"))
			End If

			If (Not IsDBNull(dataReader("Address1"))) Then
				b_societiesmaster.Address1 = CType(dataReader("Address1"), String)
			End If

			If (Not IsDBNull(dataReader("Address2"))) Then
				b_societiesmaster.Address2 = CType(dataReader("Address2"), String)
			End If

			If (Not IsDBNull(dataReader("Address3"))) Then
				b_societiesmaster.Address3 = CType(dataReader("Address3"), String)
			End If

			If (Not IsDBNull(dataReader("ContactNo"))) Then
				b_societiesmaster.ContactNo = CType(dataReader("ContactNo"), String)
			End If

			If (Not IsDBNull(dataReader("Status"))) Then
				b_societiesmaster.Status = CInt(dataReader("Status"))
			End If

			If (Not IsDBNull(dataReader("CreatedBy"))) Then
				b_societiesmaster.CreatedBy = CInt(dataReader("CreatedBy"))
			End If

			If (Not IsDBNull(dataReader("CreatedOn"))) Then
				b_societiesmaster.CreatedOn = CDate(dataReader("CreatedOn"))
			End If

			If (Not IsDBNull(dataReader("LastModifyBy"))) Then
				b_societiesmaster.LastModifyBy = CInt(dataReader("LastModifyBy"))
			End If

			If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
				b_societiesmaster.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If


			result.Add(b_societiesmaster)
		Loop

		Return result
	End Function
	''''
	'''' Maps a DataTable to a List of Model.b_SocietiesMaster object
	''''
	'''' <param name="dt">DataTable to be mapped</param>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_SocietiesMaster)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim b_societiesmasterList As List(Of b_SocietiesMaster) = New List(Of b_SocietiesMaster)
		Dim b_societiesmaster As b_SocietiesMaster = New b_SocietiesMaster

		Dim properties() As PropertyInfo = b_societiesmaster.GetType.GetProperties()

		Dim dr As DataRow
		For index As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(index)
			b_societiesmaster = New b_SocietiesMaster()

			For Each pi As PropertyInfo In properties
				If dr(pi.Name) Is DBNull.Value Then
					pi.SetValue(b_societiesmaster, Nothing, Nothing)
				Else
					pi.SetValue(b_societiesmaster, dr(pi.Name), Nothing)
				End If
			Next
			b_societiesmasterList.Add(b_societiesmaster)
		Next

		Return b_societiesmasterList
	End Function

	''''
	'''' Maps a Model.b_SocietiesMaster List to a Data table
	''''
	'''' <param name="b_societiesmasterList">List of b_SocietiesMaster to be mapped</param>
	Public Shared Function ToDataTable(ByVal b_societiesmasterList As List(Of b_SocietiesMaster)) As DataTable
		If b_societiesmasterList.Count = 0 Then
			Return Nothing
		End If

		Dim properties() As PropertyInfo = b_societiesmasterList.Item(0).GetType.GetProperties()
		Dim dataTable As DataTable = New DataTable

		For index As Integer = 0 To properties.Length - 1
			Dim info As PropertyInfo = properties(index)
			If info.PropertyType.IsGenericType Then
				dataTable.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString.Substring((info.PropertyType.ToString.IndexOf("["))).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dataTable.Columns.Add(New DataColumn(info.Name, info.PropertyType))
			End If
		Next

		Dim b_societiesmaster As b_SocietiesMaster
		Dim dr As DataRow
		For index As Integer = 0 To b_societiesmasterList.Count - 1
			b_societiesmaster = b_societiesmasterList(index)
			dr = dataTable.NewRow

			For Each info As PropertyInfo In properties
				If info.GetValue(b_societiesmaster, Nothing) Is Nothing Then
					dr(info.Name) = DBNull.Value
				Else
					dr(info.Name) = info.GetValue(b_societiesmaster, Nothing)
				End If
			Next
			dataTable.Rows.Add(dr)
		Next

		Return dataTable
	End Function

#End Region

End Class
End Namespace
