#Region " Imports "

Imports System.Collections.Generic
Imports System.Text
Imports System.Data.Common
Imports System.Data
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Shared-only data access for the sh_CompanyProfile table. Each operation has a set of convenience
''' overloads that all forward to one full overload taking the entity, an optional criteria string,
''' an optional DbTransaction and an optional connection string name. An empty name falls back to
''' ConfigManager.ConnectionStringName, and a Nothing transaction means the command runs on its own
''' connection.
''' </summary>
Public Class sh_CompanyProfileDalc

#Region " Insert "
    ''' <summary>
    ''' The simplest form uses the default connection and no transaction. It passes the literal 0 to
    ''' the ByRef id argument, so the new identity value is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_companyprofile As sh_CompanyProfile)
        Insert(sh_companyprofile, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal sh_companyprofile As sh_CompanyProfile, ByVal connectionStringName As String)
        Insert(sh_companyprofile, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' The caller's variable is passed straight through to the full overload, so after the call it
    ''' holds the identity value generated for the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_companyprofile As sh_CompanyProfile, ByRef CompanyProfileId As Integer)
        Insert(sh_companyprofile, Nothing, String.Empty, CompanyProfileId)
    End Sub

    Public Shared Sub Insert(ByVal sh_companyprofile As sh_CompanyProfile, ByVal connectionStringName As String, ByRef CompanyProfileId As Integer)
        Insert(sh_companyprofile, Nothing, connectionStringName, CompanyProfileId)
    End Sub

    Public Shared Sub Insert(ByVal sh_companyprofile As sh_CompanyProfile, ByVal transaction As DbTransaction, ByRef CompanyProfileId As Integer)
        Insert(sh_companyprofile, transaction, String.Empty, CompanyProfileId)
    End Sub

    ''' <summary>
    ''' Here, as in the next overload, the id argument is a literal 0. The generated key is
    ''' therefore lost; use the overload at 37 to get the key inside a transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_companyprofile As sh_CompanyProfile, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(sh_companyprofile, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal sh_companyprofile As sh_CompanyProfile, ByVal transaction As DbTransaction)
        Insert(sh_companyprofile, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Builds a parameterized INSERT followed by SELECT SCOPE_IDENTITY() in one batch and runs it
    ''' with ExecuteScalar. The first column of the first row returned is the new key, and it is
    ''' written to CompanyProfileId. CompanyProfileId itself is not inserted, because the database
    ''' generates it.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_companyprofile As sh_CompanyProfile, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CompanyProfileId As Integer)
        Dim db As Database
        ' String.IsNullOrEmpty treats both Nothing and "" as "use the configured default". Each
        ' overload that takes no name passes String.Empty for this reason.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dbCommand As DbCommand
        Dim val As Object
        Dim sb As New StringBuilder

        sb.Append("insert into sh_CompanyProfile(")
        sb.Append("[BankName], [Address], [City], [PhoneNo], [Email], [OnlineDate]")
        sb.Append(") values( ")
        ' BuildParameterName adds the provider's prefix, for example "@BankName" on SQL Server.
        ' The same call is reused when adding the parameters, so the placeholder names and
        ' parameter names always match.
        sb.AppendFormat("{0}", db.BuildParameterName("BankName"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Address"))
        sb.AppendFormat(", {0}", db.BuildParameterName("City"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PhoneNo"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Email"))
        sb.AppendFormat(", {0}", db.BuildParameterName("OnlineDate"))

        sb.Append(")")
        ' scope_identity() returns the identity created in the current scope only. An identity
        ' created by a trigger on the table is not picked up.
        sb.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sb.ToString())

        ' Unlike Update, Insert always sends all six parameters. A Nothing string becomes DBNull,
        ' so the column is stored as NULL.
        If Not (sh_companyprofile.BankName Is Nothing) Then
            val = sh_companyprofile.BankName
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("BankName"), DbType.String, val)

        If Not (sh_companyprofile.Address Is Nothing) Then
            val = sh_companyprofile.Address
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Address"), DbType.String, val)

        If Not (sh_companyprofile.City Is Nothing) Then
            val = sh_companyprofile.City
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("City"), DbType.String, val)

        If Not (sh_companyprofile.PhoneNo Is Nothing) Then
            val = sh_companyprofile.PhoneNo
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo"), DbType.String, val)

        If Not (sh_companyprofile.Email Is Nothing) Then
            val = sh_companyprofile.Email
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Email"), DbType.String, val)

        ' DateTime.MinValue counts as "no date" here. It is stored as NULL, the same as an empty
        ' Nullable. For example, OnlineDate = #1/1/0001# inserts NULL.
        If (sh_companyprofile.OnlineDate.HasValue AndAlso sh_companyprofile.OnlineDate.Value <> DateTime.MinValue) Then
            val = sh_companyprofile.OnlineDate
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OnlineDate"), DbType.DateTime, val)

        Try
            If transaction Is Nothing Then
                ' SCOPE_IDENTITY() comes back as a decimal value, so CInt converts it to Integer.
                ' If that value were NULL, the conversion would fail.
                CompanyProfileId = CInt(db.ExecuteScalar(dbCommand))
            Else
                CompanyProfileId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. When a transaction is
            ' supplied, the connection belongs to that transaction, and the caller must keep it
            ' open to commit or roll back.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Sub
#End Region

#Region " Update "
    ''' <summary>
    ''' These overloads fill in defaults for criteria, transaction and connection name. A Nothing
    ''' criteria means "match by the entity's CompanyProfileId".
    ''' </summary>
    Public Shared Function Update(ByVal sh_companyprofile As sh_CompanyProfile) As Integer
        Return Update(sh_companyprofile, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal sh_companyprofile As sh_CompanyProfile, ByVal transaction As DbTransaction) As Integer
        Return Update(sh_companyprofile, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal sh_companyprofile As sh_CompanyProfile, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(sh_companyprofile, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal sh_companyprofile As sh_CompanyProfile, ByVal criteria As String) As Integer
        Return Update(sh_companyprofile, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal sh_companyprofile As sh_CompanyProfile, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(sh_companyprofile, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal sh_companyprofile As sh_CompanyProfile, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(sh_companyprofile, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds an UPDATE whose SET list holds only the properties that carry a value. A Nothing
    ''' string therefore means "leave the column unchanged", not "set it to NULL". Returns the
    ''' affected row count from ExecuteNonQuery, or 0 without touching the database when nothing is
    ''' set.
    ''' </summary>
    Public Shared Function Update(ByVal sh_companyprofile As sh_CompanyProfile, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sb As New StringBuilder


        ' The SET list is built first, without the "update ... set" prefix. This keeps the
        ' emptiness check for comma placement simple: a comma is added only if an assignment
        ' already exists.
        If Not (sh_companyprofile.BankName Is Nothing) Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("BankName = {0}", db.BuildParameterName("BankName"))
        End If

        If Not (sh_companyprofile.Address Is Nothing) Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Address = {0}", db.BuildParameterName("Address"))
        End If

        If Not (sh_companyprofile.City Is Nothing) Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("City = {0}", db.BuildParameterName("City"))
        End If

        If Not (sh_companyprofile.PhoneNo Is Nothing) Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PhoneNo = {0}", db.BuildParameterName("PhoneNo"))
        End If

        If Not (sh_companyprofile.Email Is Nothing) Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Email = {0}", db.BuildParameterName("Email"))
        End If

        ' Any OnlineDate with a value is included, even MinValue. MinValue is later bound as
        ' DBNull, which is the only way this method can clear a column to NULL.
        If (sh_companyprofile.OnlineDate.HasValue) Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("OnlineDate = {0}", db.BuildParameterName("OnlineDate"))
        End If


        ' No assignments means no valid UPDATE can be formed, so the method returns 0 rows without
        ' opening a connection.
        If sb.Length = 0 Then
            Return 0
        End If

        ' With criteria, the text is appended verbatim after WHERE, and CompanyProfileId is
        ' neither used nor bound. For example, criteria "City = 'X'" updates every matching row.
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  CompanyProfileId = {0}", db.BuildParameterName("CompanyProfileId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        ' Worked example: BankName="A", City="B", other strings Nothing, OnlineDate empty. This
        ' gives "update sh_CompanyProfile set BankName = @BankName, City = @City  where
        ' CompanyProfileId = @CompanyProfileId".
        sb.Insert(0, "update sh_CompanyProfile set ")
        dbCommand = db.GetSqlStringCommand(sb.ToString())

        ' The parameter blocks must use exactly the same conditions as the SET-list blocks above.
        ' A placeholder without a parameter, or the reverse, would make the command fail.
        If Not (sh_companyprofile.BankName Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BankName"), DbType.String, sh_companyprofile.BankName)
        End If

        If Not (sh_companyprofile.Address Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Address"), DbType.String, sh_companyprofile.Address)
        End If

        If Not (sh_companyprofile.City Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("City"), DbType.String, sh_companyprofile.City)
        End If

        If Not (sh_companyprofile.PhoneNo Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo"), DbType.String, sh_companyprofile.PhoneNo)
        End If

        If Not (sh_companyprofile.Email Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Email"), DbType.String, sh_companyprofile.Email)
        End If

        If (sh_companyprofile.OnlineDate.HasValue) Then
            ' MinValue is sent as DBNull, so it clears the stored date. This matches Insert, which
            ' also stores MinValue as NULL.
            If sh_companyprofile.OnlineDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OnlineDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OnlineDate"), DbType.DateTime, sh_companyprofile.OnlineDate)
            End If
        End If


        ' The key parameter is added only in the key-based form, matching the WHERE clause chosen
        ' at 224.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CompanyProfileId"), DbType.Int32, sh_companyprofile.CompanyProfileId)
        End If

        Dim result As Integer
        Try
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(dbCommand)
            Else
                result = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return result

    End Function
#End Region

#Region "Delete "
    ''' <summary>
    ''' Entity-based overloads delete by the entity's CompanyProfileId. Only the entity's key is
    ''' read, never its other properties.
    ''' </summary>
    Public Shared Function Delete(ByVal sh_companyprofile As sh_CompanyProfile) As Integer
        Return Delete(sh_companyprofile, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal sh_companyprofile As sh_CompanyProfile, ByVal transaction As DbTransaction) As Integer
        Return Delete(sh_companyprofile, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal sh_companyprofile As sh_CompanyProfile, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(sh_companyprofile, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based overloads pass Nothing for the entity. They rely on the criteria being
    ''' non-empty, because otherwise the key would be read from the Nothing entity.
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
    ''' Deletes either the row whose CompanyProfileId matches the entity, or every row matching the
    ''' raw criteria text. Returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal sh_companyprofile As sh_CompanyProfile, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sb As New StringBuilder

        sb.AppendFormat("delete from sh_CompanyProfile")
        ' Criteria text is inserted unchanged after WHERE. The key-based form uses a bound
        ' parameter instead.
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat(" where CompanyProfileId =  {0}", db.BuildParameterName("CompanyProfileId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sb.ToString())

        ' This check mirrors the one at 327, so the parameter exists exactly when its placeholder
        ' is in the SQL.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CompanyProfileId"), DbType.Int32, sh_companyprofile.CompanyProfileId)
        End If

        Dim result As Integer

        Try
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(dbCommand)
            Else
                result = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert and Update, the connection is closed only when no transaction owns it.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return result

    End Function
#End Region

#Region " Retrieve "

    ''' <summary>
    ''' Runs "select *" with an optional WHERE built from criteria, then maps every returned row
    ''' through BuildList. An empty or Nothing criteria returns all rows. No match returns an empty
    ''' list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sh_CompanyProfile)
        Dim commandText As String = "select * from sh_CompanyProfile"
        If Not String.IsNullOrEmpty(criteria) Then
            commandText &= " where " & criteria
        End If

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' ExecuteReader is given raw text with no parameters, so any values inside criteria
            ' must already be formatted as SQL literals.
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, commandText), DbDataReader)
            ' BuildList reads the whole reader before Return completes. The Finally block then
            ' closes the reader, which also releases its connection.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of sh_CompanyProfile)
        Return Retrieve(String.Empty, String.Empty)
    End Function


    Public Shared Function Retrieve(ByVal criteria As String) As List(Of sh_CompanyProfile)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks up a single row by key through Retrieve. For example, id 5 produces the criteria
    ''' "CompanyProfileId = 5".
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal companyprofileid As Integer, ByVal connectionStringName As String) As sh_CompanyProfile
        Dim list As List(Of sh_CompanyProfile) = Retrieve(String.Format("CompanyProfileId = {0}", companyprofileid), connectionStringName)
        ' Nothing signals "not found". If several rows matched, only the first one read would be
        ' returned.
        If list.Count = 0 Then
            Return Nothing
        End If
        Return list(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal companyprofileid As Integer) As sh_CompanyProfile
        Return RetrieveByKey(companyprofileid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new entity by column name, so the result set must contain all
    ''' seven named columns. A DBNull column is skipped and its property keeps the default of a
    ''' newly constructed object.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sh_CompanyProfile)
        Dim list As New List(Of sh_CompanyProfile)
        Dim sh_companyprofile As sh_CompanyProfile

        While dataReader.Read()

            sh_companyprofile = New sh_CompanyProfile()

            If Not IsDBNull(dataReader("CompanyProfileId")) Then
                sh_companyprofile.CompanyProfileId = Convert.ToInt32(dataReader("CompanyProfileId"))
            End If

            If Not IsDBNull(dataReader("BankName")) Then
                sh_companyprofile.BankName = Convert.ToString(dataReader("BankName"))
            End If

            If Not IsDBNull(dataReader("Address")) Then
                sh_companyprofile.Address = Convert.ToString(dataReader("Address"))
            End If

            If Not IsDBNull(dataReader("City")) Then
                sh_companyprofile.City = Convert.ToString(dataReader("City"))
            End If

            If Not IsDBNull(dataReader("PhoneNo")) Then
                sh_companyprofile.PhoneNo = Convert.ToString(dataReader("PhoneNo"))
            End If

            If Not IsDBNull(dataReader("Email")) Then
                sh_companyprofile.Email = Convert.ToString(dataReader("Email"))
            End If

            If Not IsDBNull(dataReader("OnlineDate")) Then
                ' Convert.ToDateTime is assigned to the Nullable OnlineDate, so a non-null column
                ' always yields HasValue = True.
                sh_companyprofile.OnlineDate = Convert.ToDateTime(dataReader("OnlineDate"))
            End If

            list.Add(sh_companyprofile)
        End While

        Return list

    End Function

#End Region

#Region " ToListOfObjects "

    ''' <summary>
    ''' Convert a DataTable to a List of sh_CompanyProfile objects
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sh_CompanyProfile)

        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim sh_companyprofileList As New List(Of sh_CompanyProfile)
        ' This first instance exists only to read the property list once. A fresh object replaces
        ' it for every row.
        Dim sh_companyprofile As New sh_CompanyProfile
        ' Every public property of the entity must have a same-named column in the table. Indexing
        ' a DataRow by a missing column name throws.
        Dim properties As PropertyInfo() = sh_companyprofile.[GetType]().GetProperties()
        Dim columnName As String
        Dim dr As DataRow

        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            sh_companyprofile = New sh_CompanyProfile

            For Each pi As PropertyInfo In properties

                columnName = pi.Name

                ' A DBNull cell sets the property to Nothing. For a Nullable such as OnlineDate
                ' this gives an empty value, and for a string property it gives Nothing.
                If dr(columnName) Is DBNull.Value Then
                    pi.SetValue(sh_companyprofile, Nothing, Nothing)
                Else
                    ' The cell value is assigned as-is, with no conversion, so each column's data
                    ' type must be assignable to the matching property type.
                    pi.SetValue(sh_companyprofile, dr(columnName), Nothing)
                End If

            Next pi

            sh_companyprofileList.Add(sh_companyprofile)
        Next

        sh_companyprofile = Nothing
        properties = Nothing

        Return sh_companyprofileList
    End Function

#End Region

#Region " ToDataTable "
    ''' <summary>
    ''' Builds a DataTable with one column per public property of the entity type, then one row per
    ''' entity. An empty list returns Nothing rather than an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal sh_companyprofileList As List(Of sh_CompanyProfile)) As DataTable

        If sh_companyprofileList.Count = 0 Then
            Return Nothing
        End If

        ' Properties are read from the first element's runtime type, so the list must not start
        ' with Nothing.
        Dim properties As PropertyInfo() = sh_companyprofileList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim i As Integer = 0
        While i < properties.Length
            Dim pi As PropertyInfo = properties(i)
            ' A DataColumn cannot have a Nullable type, so the underlying type name is taken from
            ' the type's text form. Example: "System.Nullable`1[System.DateTime]" becomes
            ' "[System.DateTime]", and removing the brackets gives "System.DateTime". That name is
            ' resolved without throwing and ignoring case.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, _
                    System.Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            i += 1
        End While

        Dim dr As DataRow
        Dim sh_companyprofile As sh_CompanyProfile
        i = 0
        While i < sh_companyprofileList.Count
            sh_companyprofile = sh_companyprofileList(i)
            dr = dt.NewRow()
            For Each pi As PropertyInfo In properties
                ' GetValue returns Nothing both for a Nothing string and for an empty Nullable.
                ' Either one is stored as DBNull, because a DataRow cell cannot hold Nothing.
                If pi.GetValue(sh_companyprofile, Nothing) Is Nothing Then
                    dr(pi.Name) = System.DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(sh_companyprofile, Nothing)
                End If
            Next pi

            dt.Rows.Add(dr)
            i += 1
        End While

        dr = Nothing
        properties = Nothing

        Return dt
    End Function
#End Region


End Class
End Namespace
