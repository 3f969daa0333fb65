Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer

''' <summary>
''' Gives static insert, update, delete and select operations for the b_Address table, each built as
''' parameterised SQL text on an Enterprise Library Database. Every group of overloads funnels into
''' one full method that takes a connection string name and an optional transaction. Also converts
''' between b_Address lists and DataTables by reflection.
''' </summary>
Public Class b_AddressDalc
    #Region "Insert Overloads Method"

    ''' <summary>
    ''' Uses the default connection and no transaction, and passes a literal 0 as the id argument,
    ''' so the identity value the insert generates is not returned to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_address As b_Address)
        Insert(b_address, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal b_address As b_Address, ByVal connectionStringName As String)
        Insert(b_address, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' The ByRef AddressId is handed straight through to the full overload, so after the call the
    ''' caller's variable holds the new row's identity value.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_address As b_Address, ByRef AddressId As Integer)
        Insert(b_address, Nothing, String.Empty, AddressId)
    End Sub

    Public Shared Sub Insert(ByVal b_address As b_Address, ByVal connectionStringName As String, ByRef AddressId As Integer)
        Insert(b_address, Nothing, connectionStringName, AddressId)
    End Sub

    ''' <summary>
    ''' Runs the insert inside the caller's transaction on the default connection; commit, rollback
    ''' and closing the connection stay with the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_address As b_Address, ByVal transaction As DbTransaction, ByRef AddressId As Integer)
        Insert(b_address, transaction, String.Empty, AddressId)
    End Sub


    Public Shared Sub Insert(ByVal b_address As b_Address, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(b_address, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal b_address As b_Address, ByVal transaction As DbTransaction)
        Insert(b_address, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Builds one SQL batch holding the insert and a scope_identity() select, binds one parameter
    ''' for each of the twenty columns, and runs it with ExecuteScalar. AddressId is not among the
    ''' inserted columns, so the database must assign it; the value it generates comes back through
    ''' the ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_address As b_Address, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AddressId As Integer)
        Dim db As Database

        ' Both Nothing and an empty name fall back to the connection string name exposed by
        ' ConfigManager; any other name must match a configured connection string or
        ' CreateDatabase fails.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        ' The column list and the values list below must stay in the same order and have the same
        ' count, because SQL pairs them by position; adding a column means changing both lists and
        ' adding its parameter block.
        sqlCommand.Append("insert into b_Address(")
        sqlCommand.Append("[AddressLine1], [AddressLine2], [AddressLine3], [AddressLine4], [PinCode], [Country], [Email], [Telephone1], [Telephone2], [Mobile], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [CityId], [StateId], [Telex], [Fax], [CountryId], [AddressProofDocTypeId]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AddressLine1"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AddressLine2"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AddressLine3"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AddressLine4"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PinCode"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Country"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Email"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Telephone1"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Telephone2"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Mobile"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CityId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("StateId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Telex"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Fax"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CountryId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AddressProofDocTypeId"))
        sqlCommand.Append(")")

        ' Sent in the same batch as the insert, so scope_identity() returns the identity value
        ' this insert created and not one produced by a trigger or by another session.
        sqlCommand.Append(" select scope_identity()")

        ' The command text holds only parameter placeholders, and every placeholder gets a
        ' matching AddInParameter call below; a placeholder with no parameter makes the command
        ' fail when it runs.
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Holds each column's value in turn; a property that is Nothing becomes DBNull.Value, so
        ' that column is stored as NULL instead of being left out of the insert.
        Dim paramValue As Object
        If b_address.AddressLine1 IsNot Nothing Then
            paramValue = b_address.AddressLine1
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AddressLine1"), DbType.String, paramValue)

        If b_address.AddressLine2 IsNot Nothing Then
            paramValue = b_address.AddressLine2
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AddressLine2"), DbType.String, paramValue)

        If b_address.AddressLine3 IsNot Nothing Then
            paramValue = b_address.AddressLine3
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AddressLine3"), DbType.String, paramValue)

        If b_address.AddressLine4 IsNot Nothing Then
            paramValue = b_address.AddressLine4
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AddressLine4"), DbType.String, paramValue)

        If b_address.PinCode IsNot Nothing Then
            paramValue = b_address.PinCode
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PinCode"), DbType.String, paramValue)

        If b_address.Country IsNot Nothing Then
            paramValue = b_address.Country
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Country"), DbType.String, paramValue)

        If b_address.Email IsNot Nothing Then
            paramValue = b_address.Email
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Email"), DbType.String, paramValue)

        If b_address.Telephone1 IsNot Nothing Then
            paramValue = b_address.Telephone1
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Telephone1"), DbType.String, paramValue)

        If b_address.Telephone2 IsNot Nothing Then
            paramValue = b_address.Telephone2
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Telephone2"), DbType.String, paramValue)

        If b_address.Mobile IsNot Nothing Then
            paramValue = b_address.Mobile
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Mobile"), DbType.String, paramValue)

        ' Integer columns are checked for Nothing only. Unlike Update, Integer.MinValue gets no
        ' special treatment here and is written as a number.
        If b_address.CreatedBy IsNot Nothing Then
            paramValue = b_address.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        ' A date that is Nothing or equal to DateTime.MinValue is stored as NULL, so
        ' DateTime.MinValue works as the "no date" value on insert.
        If b_address.CreatedOn IsNot Nothing AndAlso b_address.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = b_address.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If b_address.LastModifiedBy IsNot Nothing Then
            paramValue = b_address.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If b_address.LastModifiedOn IsNot Nothing AndAlso b_address.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = b_address.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        If b_address.CityId IsNot Nothing Then
            paramValue = b_address.CityId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CityId"), DbType.Int32, paramValue)

        If b_address.StateId IsNot Nothing Then
            paramValue = b_address.StateId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("StateId"), DbType.Int32, paramValue)

        If b_address.Telex IsNot Nothing Then
            paramValue = b_address.Telex
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Telex"), DbType.String, paramValue)

        If b_address.Fax IsNot Nothing Then
            paramValue = b_address.Fax
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Fax"), DbType.String, paramValue)

        If b_address.CountryId IsNot Nothing Then
            paramValue = b_address.CountryId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CountryId"), DbType.Int32, paramValue)

        If b_address.AddressProofDocTypeId IsNot Nothing Then
            paramValue = b_address.AddressProofDocTypeId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AddressProofDocTypeId"), DbType.Int32, paramValue)
        ' Picks the plain or transactional overload of ExecuteScalar; with a transaction the
        ' command runs on that transaction's connection.
        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns the first column of the first row, here the
                ' scope_identity() result, as an Object; the assignment converts it to Integer.
                AddressId = db.ExecuteScalar(dbCommand)

            Else
                AddressId = db.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the connection only when no transaction was supplied and the connection is
            ' still open; a caller's transaction connection is left open for later work in the
            ' same transaction.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

    #End Region

    #Region "Update Overloads Method"


    ''' <summary>
    ''' With criteria Nothing, the full overload matches the row by b_address.AddressId.
    ''' </summary>
    Public Shared Function Update(ByVal b_address As b_Address) As Integer
        Return Update(b_address, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_address As b_Address, ByVal transaction As DbTransaction) As Integer
        Return Update(b_address, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_address As b_Address, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_address, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These overloads update every row matching the criteria text instead of matching by
    ''' AddressId; the AddressId property is then not used.
    ''' </summary>
    Public Shared Function Update(ByVal b_address As b_Address, ByVal criteria As String) As Integer
        Return Update(b_address, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_address As b_Address, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_address, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_address As b_Address, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_address, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds an UPDATE whose SET list holds only the properties that are not Nothing, so Nothing
    ''' means "leave this column unchanged". Returns the number of rows affected, or 0 without
    ''' touching the database when no property is set.
    ''' </summary>
    Public Shared Function Update(ByVal b_address As b_Address, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As New StringBuilder
        Dim dbCommand As DbCommand

        ' Each block below appends "Column = parameter", with a comma only when the builder
        ' already has text. Example: with only AddressLine1 and Email set, the text becomes
        ' "AddressLine1 = @AddressLine1, Email = @Email" on SQL Server.
        If b_address.AddressLine1 IsNot Nothing Then
            ' The comma check depends on the builder starting empty, which is why the "update
            ' b_Address set " prefix is inserted only after the SET list is complete.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AddressLine1 = {0}", db.BuildParameterName("AddressLine1"))
        End If

        If b_address.AddressLine2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AddressLine2 = {0}", db.BuildParameterName("AddressLine2"))
        End If

        If b_address.AddressLine3 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AddressLine3 = {0}", db.BuildParameterName("AddressLine3"))
        End If

        If b_address.AddressLine4 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AddressLine4 = {0}", db.BuildParameterName("AddressLine4"))
        End If

        If b_address.PinCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PinCode = {0}", db.BuildParameterName("PinCode"))
        End If

        If b_address.Country IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Country = {0}", db.BuildParameterName("Country"))
        End If

        If b_address.Email IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Email = {0}", db.BuildParameterName("Email"))
        End If

        If b_address.Telephone1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Telephone1 = {0}", db.BuildParameterName("Telephone1"))
        End If

        If b_address.Telephone2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Telephone2 = {0}", db.BuildParameterName("Telephone2"))
        End If

        If b_address.Mobile IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Mobile = {0}", db.BuildParameterName("Mobile"))
        End If

        If b_address.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' Any non-Nothing date is included in the SET list, even DateTime.MinValue; the parameter
        ' step further down turns that value into NULL.
        If b_address.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If b_address.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If b_address.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If b_address.CityId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CityId = {0}", db.BuildParameterName("CityId"))
        End If

        If b_address.StateId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("StateId = {0}", db.BuildParameterName("StateId"))
        End If

        If b_address.Telex IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Telex = {0}", db.BuildParameterName("Telex"))
        End If

        If b_address.Fax IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Fax = {0}", db.BuildParameterName("Fax"))
        End If

        If b_address.CountryId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CountryId = {0}", db.BuildParameterName("CountryId"))
        End If

        If b_address.AddressProofDocTypeId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AddressProofDocTypeId = {0}", db.BuildParameterName("AddressProofDocTypeId"))
        End If


        ' No property was set, so there is nothing to update; returns 0 before any WHERE clause is
        ' built or any connection is opened.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Empty criteria targets one row through an AddressId parameter, which is bound further
        ' down only under this same condition.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  AddressId = {0}", db.BuildParameterName("AddressId"))
        Else
            ' The criteria string is appended unchanged as SQL text after "where", so it must be a
            ' valid predicate on b_Address columns, such as "CityId = 3".
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' Inserting at position 0 turns "AddressLine1 = @AddressLine1  where  AddressId =
        ' @AddressId" into a complete UPDATE statement.
        sqlCommand.Insert(0, "update b_Address set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The conditions here must match the SET-building conditions above one for one, so that
        ' each placeholder in the text has exactly one bound parameter.
        If b_address.AddressLine1 IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AddressLine1"), DbType.String, b_address.AddressLine1)
        End If
        If b_address.AddressLine2 IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AddressLine2"), DbType.String, b_address.AddressLine2)
        End If
        If b_address.AddressLine3 IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AddressLine3"), DbType.String, b_address.AddressLine3)
        End If
        If b_address.AddressLine4 IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AddressLine4"), DbType.String, b_address.AddressLine4)
        End If
        If b_address.PinCode IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PinCode"), DbType.String, b_address.PinCode)
        End If
        If b_address.Country IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Country"), DbType.String, b_address.Country)
        End If
        If b_address.Email IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Email"), DbType.String, b_address.Email)
        End If
        If b_address.Telephone1 IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Telephone1"), DbType.String, b_address.Telephone1)
        End If
        If b_address.Telephone2 IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Telephone2"), DbType.String, b_address.Telephone2)
        End If
        If b_address.Mobile IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Mobile"), DbType.String, b_address.Mobile)
        End If
        If b_address.CreatedBy IsNot Nothing Then
            ' Integer.MinValue asks for the column to be set to NULL; any other value is written
            ' as given. The same applies to every integer column below.
            If b_address.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_address.CreatedBy)
            End If
        End If
        If b_address.CreatedOn IsNot Nothing Then
            If b_address.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_address.CreatedOn)
            End If
        End If
        If b_address.LastModifiedBy IsNot Nothing Then
            If b_address.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_address.LastModifiedBy)
            End If
        End If
        If b_address.LastModifiedOn IsNot Nothing Then
            If b_address.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_address.LastModifiedOn)
            End If
        End If
        If b_address.CityId IsNot Nothing Then
            If b_address.CityId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CityId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CityId"), DbType.Int32, b_address.CityId)
            End If
        End If
        If b_address.StateId IsNot Nothing Then
            If b_address.StateId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StateId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("StateId"), DbType.Int32, b_address.StateId)
            End If
        End If
        ' String columns have no such NULL request: Nothing leaves them out of the update, and an
        ' empty string is written as an empty string.
        If b_address.Telex IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Telex"), DbType.String, b_address.Telex)
        End If
        If b_address.Fax IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Fax"), DbType.String, b_address.Fax)
        End If
        If b_address.CountryId IsNot Nothing Then
            If b_address.CountryId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CountryId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CountryId"), DbType.Int32, b_address.CountryId)
            End If
        End If
        If b_address.AddressProofDocTypeId IsNot Nothing Then
            If b_address.AddressProofDocTypeId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AddressProofDocTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AddressProofDocTypeId"), DbType.Int32, b_address.AddressProofDocTypeId)
            End If
        End If
        ' Matches the WHERE choice above; with criteria supplied, AddressId is neither in the text
        ' nor bound.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, b_address.AddressId)
        End If
        Dim returnValue As Integer
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the UPDATE changed, which can be 0
                ' when no row matches.
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Same rule as Insert: only a connection this call opened itself is closed here, never
            ' one belonging to a caller's transaction.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        Return returnValue

    End Function

    #End Region

    #Region "Delete Overloads Method"

    ''' <summary>
    ''' Deletes the single row whose AddressId equals b_address.AddressId, on the default
    ''' connection.
    ''' </summary>
    Public Shared Function Delete(ByVal b_address As b_Address) As Integer

        Return Delete(b_address, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal b_address As b_Address, ByVal transaction As DbTransaction) As Integer

        Return Delete(b_address, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_address As b_Address, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(b_address, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These overloads pass Nothing for the entity, so criteria must not be empty; with empty
    ''' criteria the full overload would read AddressId from a Nothing reference.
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
    ''' Deletes either the row matching b_address.AddressId or every row matching the raw criteria
    ''' text, and returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal b_address As b_Address, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As New StringBuilder
        Dim dbCommand As DbCommand
        sqlCommand.AppendFormat("delete from b_Address")
        If String.IsNullOrEmpty(criteria) Then
            ' Same key-or-criteria choice as Update: empty criteria binds an AddressId parameter,
            ' and otherwise the text is appended unchanged after "where".
            sqlCommand.AppendFormat(" where AddressId =  {0}", db.BuildParameterName("AddressId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Only reached with empty criteria, so b_address must not be Nothing in that case; its
        ' AddressId supplies the key value.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, b_address.AddressId)
        End If

        Try

            If transaction Is Nothing Then

                ' Returning inside Try still runs the Finally block, so the connection check
                ' happens after the delete has executed.
                Return db.ExecuteNonQuery(dbCommand)

            Else

                Return db.ExecuteNonQuery(dbCommand, transaction)

            End If

        Catch ex As Exception

            Throw ex

        Finally

            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()

            End If

        End Try

    End Function

    #End Region

    #Region "Retrieve Overloads Method"

    ''' <summary>
    ''' Selects every column of b_Address, adds "where" plus the raw criteria when it is given, and
    ''' maps each row to a b_Address through BuildList.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Address)
        Dim sqlCommand As String = "select * from b_Address"
        If Not String.IsNullOrEmpty(criteria) Then
            ' Example: criteria "CityId = 3" gives "select * from b_Address where CityId = 3";
            ' empty criteria returns every row in the table.
            sqlCommand += " where " & criteria
        End If
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As IDataReader = Nothing
        Try
            ' The reader is fully consumed by BuildList before the Finally block closes it, so the
            ' returned list does not depend on the reader staying open.
            dataReader = DirectCast(db.ExecuteReader(System.Data.CommandType.Text, sqlCommand), IDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the reader whether BuildList succeeded or threw; the reader stays Nothing
            ' only if ExecuteReader itself failed.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows, using the default connection string.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_Address)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_Address)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the criteria from the integer key; for example, 42 gives "AddressId = 42". Only the
    ''' first row is returned, so uniqueness of AddressId is assumed.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal addressid As Integer, ByVal connectionStringName As String) As b_Address
        Dim b_addressList As List(Of b_Address) = Retrieve(String.Format("AddressId = {0}", addressid), connectionStringName)
        ' Nothing converts to 0 for an Integer comparison, so this checks for an empty list and
        ' returns Nothing when no row matched.
        If b_addressList.Count = Nothing Then
            Return Nothing
        End If
        Return b_addressList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal addressid As Integer) As b_Address
        Return RetrieveByKey(addressid, String.Empty)
    End Function

    #End Region

    ''' <summary>
    ''' Reads each column by name, so the result set must contain every column listed below; the
    ''' select * in Retrieve satisfies this.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_Address)
        Dim b_addressList As List(Of b_Address) = New List(Of b_Address)

        Dim b_address As b_Address
        Do While (dataReader.Read())

            b_address = New b_Address()

            ' A DBNull column is skipped, leaving that property at whatever value a new b_Address
            ' starts with.
            If Not IsDBNull(dataReader("AddressId")) Then
                b_address.AddressId = CType(dataReader("AddressId"), Integer)
            End If
            If Not IsDBNull(dataReader("AddressLine1")) Then
                b_address.AddressLine1 = CType(dataReader("AddressLine1"), String)
            End If
            If Not IsDBNull(dataReader("AddressLine2")) Then
                b_address.AddressLine2 = CType(dataReader("AddressLine2"), String)
            End If
            If Not IsDBNull(dataReader("AddressLine3")) Then
                b_address.AddressLine3 = CType(dataReader("AddressLine3"), String)
            End If
            If Not IsDBNull(dataReader("AddressLine4")) Then
                b_address.AddressLine4 = CType(dataReader("AddressLine4"), String)
            End If
            If Not IsDBNull(dataReader("PinCode")) Then
                b_address.PinCode = CType(dataReader("PinCode"), String)
            End If
            If Not IsDBNull(dataReader("Country")) Then
                b_address.Country = CType(dataReader("Country"), String)
            End If
            If Not IsDBNull(dataReader("Email")) Then
                b_address.Email = CType(dataReader("Email"), String)
            End If
            If Not IsDBNull(dataReader("Telephone1")) Then
                b_address.Telephone1 = CType(dataReader("Telephone1"), String)
            End If
            If Not IsDBNull(dataReader("Telephone2")) Then
                b_address.Telephone2 = CType(dataReader("Telephone2"), String)
            End If
            If Not IsDBNull(dataReader("Mobile")) Then
                b_address.Mobile = CType(dataReader("Mobile"), String)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_address.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_address.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_address.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_address.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("CityId")) Then
                b_address.CityId = CType(dataReader("CityId"), Integer)
            End If
            If Not IsDBNull(dataReader("StateId")) Then
                b_address.StateId = CType(dataReader("StateId"), Integer)
            End If
            If Not IsDBNull(dataReader("Telex")) Then
                b_address.Telex = CType(dataReader("Telex"), String)
            End If
            If Not IsDBNull(dataReader("Fax")) Then
                b_address.Fax = CType(dataReader("Fax"), String)
            End If
            If Not IsDBNull(dataReader("CountryId")) Then
                b_address.CountryId = CType(dataReader("CountryId"), Integer)
            End If
            If Not IsDBNull(dataReader("AddressProofDocTypeId")) Then
                b_address.AddressProofDocTypeId = CType(dataReader("AddressProofDocTypeId"), Integer)
            End If
            ' Each row gets its own b_Address, added in the order the reader returns the rows.
            b_addressList.Add(b_address)
        Loop
        Return b_addressList
    End Function

    ''' <summary>
    ''' Fills a new b_Address from each row by matching every public property name to a column of
    ''' the same name. Returns Nothing, not an empty list, when the table has no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As System.Data.DataTable) As List(Of b_Address)
        ' Nothing compares as 0 here, so this is an empty-table check.
        If dt.Rows.Count = Nothing Then
            Return Nothing
        End If

        Dim b_addressList As List(Of b_Address) = New List(Of b_Address)
        Dim b_address As b_Address = New b_Address()
        ' The property list is read once and reused for every row; the instance created here
        ' serves only to get the type.
        Dim b_addressProperties As PropertyInfo() = b_address.[GetType]().GetProperties()
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < dt.Rows.Count
            dr = dt.Rows(i)
            b_address = New b_Address()
            For Each pi As PropertyInfo In b_addressProperties
                ' Every public property of b_Address needs a column of that name in the table.
                ' DBNull becomes Nothing, and other values are assigned as they are, so column
                ' types must fit the property types.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(b_address, Nothing, Nothing)
                Else
                    pi.SetValue(b_address, dr(pi.Name), Nothing)
                End If
            Next
            b_addressList.Add(b_address)
            i += 1
        End While
        b_address = Nothing
        b_addressProperties = Nothing
        Return b_addressList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public b_Address property and one row per list
    ''' element. Returns Nothing for an empty list.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_addressList As List(Of b_Address)) As System.Data.DataTable
        If b_addressList.Count = Nothing Then
            Return Nothing
        End If

        ' Column definitions come from the first element's runtime type and are then applied to
        ' every element.
        Dim b_addressProperties As PropertyInfo() = b_addressList(0).[GetType]().GetProperties()
        Dim dt As DataTable = New DataTable()
        For Each propertyInfo As PropertyInfo In b_addressProperties
            ' A DataColumn cannot hold Nullable(Of T), so the inner type name is taken from the
            ' generic type's text. Example: "System.Nullable`1[System.Int32]" becomes
            ' "System.Int32", which is resolved without throwing and ignoring case.
            If propertyInfo.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.[GetType](propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
        Next
        Dim b_address As b_Address
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < b_addressList.Count
            b_address = b_addressList(i)
            ' A new row is created from the table's schema, so it has exactly the columns built
            ' above.
            dr = dt.NewRow()
            For Each propertyInfo As PropertyInfo In b_addressProperties
                ' A property that is Nothing is stored as DBNull.Value, the form a DataRow uses
                ' for a missing value.
                If propertyInfo.GetValue(b_address, Nothing) Is Nothing Then
                    dr(propertyInfo.Name) = DBNull.Value
                Else
                    dr(propertyInfo.Name) = propertyInfo.GetValue(b_address, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        b_addressProperties = Nothing
        Return dt
    End Function

End Class
End Namespace
