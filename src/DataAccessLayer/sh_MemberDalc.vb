Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

#Region "sh_MemberDalc Class"

    ''' <summary>
    ''' 	Represents the Data access logic for table 'sh_Member'
    ''' </summary>
    Public Class sh_MemberDalc

#Region "Constructors"

#End Region

#Region "Insert Methods"
        ''' <summary>
        ''' Inserts a sh_MemberInfo object into the database.
        ''' </summary>
        ''' <param name="sh_member">The sh_MemberInfo object to insert.</param>
        Public Overloads Shared Sub Insert(ByVal sh_member As Pelravia.Bank.Model.sh_Member)
            ' Overload callers get no key back, so this local only receives the generated MemberId
            ' and then drops it. Callers who need the new key must use one of the ByRef MemberId
            ' overloads.
            Dim MemberId As Integer = 0

            ' Passing Nothing for the transaction makes the full Insert run on its own connection.
            ' String.Empty makes it fall back to ConfigManager.ConnectionStringName when it picks
            ' the database.
            Insert(sh_member, Nothing, String.Empty, MemberId)
        End Sub

        ''' <summary>
        ''' Inserts a sh_MemberInfo object into the database.
        ''' </summary>
        ''' <param name="sh_member">The sh_MemberInfo object to insert.</param>
        ''' <param name="connectionStringName">The Connection String to Use</param>
        Public Overloads Shared Sub Insert(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal connectionStringName As String)
            ' The generated key lands here and is dropped when the Sub returns. Only the choice of
            ' connection string differs from the overload above.
            Dim MemberId As Integer = 0

            ' A non-empty connectionStringName is passed straight to
            ' DatabaseFactory.CreateDatabase, so it must name a configured connection string.
            ' Otherwise that factory call fails before any SQL is built.
            Insert(sh_member, Nothing, connectionStringName, MemberId)
        End Sub

        ''' <summary>
        ''' Inserts a sh_MemberInfo object into the database.
        ''' </summary>
        ''' <param name="sh_member">The sh_MemberInfo object to insert.</param>
        ''' <param name="MemberId">The Primary Key Value.</param>
        Public Overloads Shared Sub Insert(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByRef MemberId As Integer)
            ' MemberId is passed ByRef through to the full overload, so the caller's variable ends
            ' up holding the identity value that the insert batch returns.
            Insert(sh_member, Nothing, String.Empty, MemberId)
        End Sub

        ''' <summary>
        ''' Inserts a sh_MemberInfo object into the database.
        ''' </summary>
        ''' <param name="sh_member">The sh_MemberInfo object to insert.</param>
        ''' <param name="connectionStringName">The Connection String to Use</param>
        ''' <param name="MemberId">The Primary Key Value.</param>
        Public Overloads Shared Sub Insert(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal connectionStringName As String, ByRef MemberId As Integer)
            ' This combines a named connection string with a returned key. No transaction is used,
            ' so the command's connection is closed in the full overload's Finally block.
            Insert(sh_member, Nothing, connectionStringName, MemberId)
        End Sub

        ''' <summary>
        ''' Inserts a sh_MemberInfo object into the database.
        ''' </summary>
        ''' <param name="sh_member">The sh_MemberInfo object to insert.</param>
        ''' <param name="transaction">The transaction object to use</param>
        ''' <param name="MemberId">The Primary Key Value.</param>
        Public Overloads Shared Sub Insert(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal transaction As System.Data.Common.DbTransaction, ByRef MemberId As Integer)
            ' The Database object is still created from the default connection string name, but
            ' execution goes through the supplied transaction. That transaction's connection is
            ' the one that carries the insert.
            Insert(sh_member, transaction, String.Empty, MemberId)
        End Sub

        ''' <summary>
        ''' Inserts a sh_MemberInfo object into the database.
        ''' </summary>
        ''' <param name="sh_member">The sh_MemberInfo object to insert.</param>
        ''' <param name="transaction">The transaction object to use</param>
        ''' <param name="connectionStringName">The Connection String to Use</param>
        Public Overloads Shared Sub Insert(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            ' The key is captured and discarded. The row still joins the caller's transaction, so
            ' it becomes permanent only if the caller commits.
            Dim MemberId As Integer = 0
            ' Everything funnels into the four-argument Insert. Every overload ends there, so a
            ' change to the SQL or the parameters only needs to be made once.
            Insert(sh_member, transaction, connectionStringName, MemberId)
        End Sub

        ''' <summary>
        ''' Inserts a sh_MemberInfo object into the database.
        ''' </summary>
        ''' <param name="sh_member">The sh_MemberInfo object to insert.</param>
        ''' <param name="transaction">The transaction object to use</param>
        Public Overloads Shared Sub Insert(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal transaction As System.Data.Common.DbTransaction)
            ' The transaction is used with the default connection string name. The generated key
            ' is read into this local and not returned.
            Dim MemberId As Integer = 0
            Insert(sh_member, transaction, String.Empty, MemberId)
        End Sub

        ''' <summary>
        ''' Inserts a sh_MemberInfo object into the database.
        ''' </summary>
        ''' <param name="sh_member">The sh_MemberInfo object to insert.</param>
        ''' <param name="transaction">The transaction object to use</param>
        ''' <param name="connectionStringName">The Connection String to Use</param>
        ''' <param name="MemberId">The Primary Key Value.</param>
        Public Overloads Shared Sub Insert(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef MemberId As Integer)

            ' The insert is built as one text command whose 33 column names, value placeholders
            ' and parameters are all written out in the same fixed order. Nothing properties, and
            ' dates equal to DateTime.MinValue, are sent as NULL. The new row's identity is read
            ' back into MemberId through the trailing scope_identity() select.
            Dim db As Database

            ' An empty or Nothing name selects the application's configured default connection.
            ' Any other value is looked up by name in configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand

            ' The column list and the values list are matched by position. Adding, removing or
            ' reordering a column means editing both lists, and the matching AddInParameter call
            ' below, in the same place.
            Dim sqlCommand As New StringBuilder
            sqlCommand.Append("insert into sh_Member(")
            ' MemberId is not in the column list because the database generates it. Its value
            ' comes back through scope_identity() rather than from sh_member.MemberId.
            sqlCommand.Append("[MemberNo], [RegistrationNo], [SocietyName], [FirstName], [MiddleName], [LastName], [Address1], [Address2], [Address3], [City], [PhoneNo], [PinNo], [FaxNo], [Gender], [BloodGroup], [Religion], [Email], [BirthDate], [ResolNo], [ResolDate], [ApplicationDate], [RegistrationDate], [MembershipDate], [MemberType], [CategoryId], [CasteId], [Occupation], [Branch], [Class], [UserId], [EnteredBy], [PassedBy], [Status]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, for example @MemberNo on
            ' SQL Server. The same call is repeated in AddInParameter, so the placeholder text and
            ' the parameter name always agree.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("MemberNo"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("RegistrationNo"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SocietyName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FirstName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("MiddleName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address1"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address2"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address3"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("City"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PhoneNo"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PinNo"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FaxNo"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Gender"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BloodGroup"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Religion"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Email"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BirthDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ResolNo"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ResolDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ApplicationDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("RegistrationDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("MembershipDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("MemberType"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CategoryId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CasteId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Occupation"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Branch"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Class"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("UserId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlCommand.Append(")")
            ' Appending the select to the same batch lets ExecuteScalar return the identity value
            ' generated by this insert in this scope. It is the first column of the first row of
            ' the batch's only result set.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' param is reused for every column. Each block below always assigns it, either the
            ' property value or DBNull.Value, before it is passed to AddInParameter, so no value
            ' carries over from the column before.
            Dim param As Object

            ' IsNot Nothing on a nullable Integer checks whether it has a value. When it does,
            ' boxing into Object stores the plain Integer, for example 15, rather than the
            ' Nullable wrapper.
            If sh_member.MemberNo IsNot Nothing Then
                param = sh_member.MemberNo
            Else
                param = DBNull.Value
            End If
            ' Each parameter is declared DbType.Int32. The provider converts the boxed value, or
            ' sends NULL when param holds DBNull.Value.
            db.AddInParameter(dbCommand, db.BuildParameterName("MemberNo"), DbType.Int32, param)

            If sh_member.RegistrationNo IsNot Nothing Then
                param = sh_member.RegistrationNo
            Else
                param = DBNull.Value
            End If
            ' RegistrationNo follows the same rule as MemberNo: a missing value becomes a database
            ' NULL. A value such as 0 is stored as 0.
            db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationNo"), DbType.Int32, param)

            If sh_member.SocietyName IsNot Nothing Then
                param = sh_member.SocietyName
            Else
                param = DBNull.Value
            End If
            ' For string columns only Nothing maps to NULL. An empty string "" is stored as an
            ' empty string, not as NULL.
            db.AddInParameter(dbCommand, db.BuildParameterName("SocietyName"), DbType.String, param)

            If sh_member.FirstName IsNot Nothing Then
                param = sh_member.FirstName
            Else
                param = DBNull.Value
            End If
            ' FirstName follows the same Nothing-to-NULL rule as the other string columns.
            db.AddInParameter(dbCommand, db.BuildParameterName("FirstName"), DbType.String, param)

            If sh_member.MiddleName IsNot Nothing Then
                param = sh_member.MiddleName
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MiddleName"), DbType.String, param)

            If sh_member.LastName IsNot Nothing Then
                param = sh_member.LastName
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastName"), DbType.String, param)

            If sh_member.Address1 IsNot Nothing Then
                param = sh_member.Address1
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address1"), DbType.String, param)

            If sh_member.Address2 IsNot Nothing Then
                param = sh_member.Address2
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address2"), DbType.String, param)

            If sh_member.Address3 IsNot Nothing Then
                param = sh_member.Address3
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address3"), DbType.String, param)

            If sh_member.City IsNot Nothing Then
                param = sh_member.City
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("City"), DbType.String, param)

            If sh_member.PhoneNo IsNot Nothing Then
                param = sh_member.PhoneNo
            Else
                param = DBNull.Value
            End If
            ' PhoneNo, PinNo and FaxNo are declared as DbType.String. Their text, leading zeros
            ' included, is sent as typed.
            db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo"), DbType.String, param)

            If sh_member.PinNo IsNot Nothing Then
                param = sh_member.PinNo
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PinNo"), DbType.String, param)

            If sh_member.FaxNo IsNot Nothing Then
                param = sh_member.FaxNo
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FaxNo"), DbType.String, param)

            If sh_member.Gender IsNot Nothing Then
                param = sh_member.Gender
            Else
                param = DBNull.Value
            End If
            ' Gender is bound as an Int32 even though it sits among the string columns. Its model
            ' property must therefore hold an integer code.
            db.AddInParameter(dbCommand, db.BuildParameterName("Gender"), DbType.Int32, param)

            If sh_member.BloodGroup IsNot Nothing Then
                param = sh_member.BloodGroup
            Else
                param = DBNull.Value
            End If
            ' BloodGroup and Religion go back to DbType.String, so the parameter types follow each
            ' column's own type, not its position in the list.
            db.AddInParameter(dbCommand, db.BuildParameterName("BloodGroup"), DbType.String, param)

            If sh_member.Religion IsNot Nothing Then
                param = sh_member.Religion
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Religion"), DbType.String, param)

            If sh_member.Email IsNot Nothing Then
                param = sh_member.Email
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Email"), DbType.String, param)

            ' Dates carry two ways of meaning "no value". A BirthDate that is Nothing, or that
            ' equals DateTime.MinValue (0001-01-01), is sent as NULL. Any other date, for example
            ' 1985-06-30, is sent as given.
            If sh_member.BirthDate IsNot Nothing AndAlso sh_member.BirthDate.Value <> DateTime.MinValue Then
                param = sh_member.BirthDate
            Else
                param = DBNull.Value
            End If
            ' Dates are bound as DbType.DateTime. Non-minimum dates that the target column cannot
            ' hold are rejected by the database at execution.
            db.AddInParameter(dbCommand, db.BuildParameterName("BirthDate"), DbType.DateTime, param)

            ' Integer columns are checked only for Nothing here. A ResolNo of Int32.MinValue
            ' (-2147483648) is sent as that number, whereas Update turns the same value into NULL.
            If sh_member.ResolNo IsNot Nothing Then
                param = sh_member.ResolNo
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ResolNo"), DbType.Int32, param)

            ' ResolDate follows the same two-condition date rule as BirthDate: Nothing or
            ' DateTime.MinValue both become NULL.
            If sh_member.ResolDate IsNot Nothing AndAlso sh_member.ResolDate.Value <> DateTime.MinValue Then
                param = sh_member.ResolDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ResolDate"), DbType.DateTime, param)

            If sh_member.ApplicationDate IsNot Nothing AndAlso sh_member.ApplicationDate.Value <> DateTime.MinValue Then
                param = sh_member.ApplicationDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, param)

            ' RegistrationDate and MembershipDate follow the same date rule, so a model built with
            ' default DateTime values inserts NULLs for them.
            If sh_member.RegistrationDate IsNot Nothing AndAlso sh_member.RegistrationDate.Value <> DateTime.MinValue Then
                param = sh_member.RegistrationDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationDate"), DbType.DateTime, param)

            If sh_member.MembershipDate IsNot Nothing AndAlso sh_member.MembershipDate.Value <> DateTime.MinValue Then
                param = sh_member.MembershipDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MembershipDate"), DbType.DateTime, param)

            If sh_member.MemberType IsNot Nothing Then
                param = sh_member.MemberType
            Else
                param = DBNull.Value
            End If
            ' MemberType, CategoryId, CasteId, Occupation, Branch and Class are all bound as Int32
            ' in the same order as the column list.
            db.AddInParameter(dbCommand, db.BuildParameterName("MemberType"), DbType.Int32, param)

            If sh_member.CategoryId IsNot Nothing Then
                param = sh_member.CategoryId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CategoryId"), DbType.Int32, param)

            If sh_member.CasteId IsNot Nothing Then
                param = sh_member.CasteId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CasteId"), DbType.Int32, param)

            If sh_member.Occupation IsNot Nothing Then
                param = sh_member.Occupation
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Occupation"), DbType.Int32, param)

            If sh_member.Branch IsNot Nothing Then
                param = sh_member.Branch
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Branch"), DbType.Int32, param)

            If sh_member.Class IsNot Nothing Then
                param = sh_member.Class
            Else
                param = DBNull.Value
            End If
            ' Class is a VB keyword, so the column name is bracketed in the SQL text. The member
            ' access sh_member.Class works as an ordinary identifier.
            db.AddInParameter(dbCommand, db.BuildParameterName("Class"), DbType.Int32, param)

            If sh_member.UserId IsNot Nothing Then
                param = sh_member.UserId
            Else
                param = DBNull.Value
            End If
            ' UserId, EnteredBy and PassedBy are integer columns with the same Nothing-to-NULL
            ' rule.
            db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Int32, param)

            If sh_member.EnteredBy IsNot Nothing Then
                param = sh_member.EnteredBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, param)

            If sh_member.PassedBy IsNot Nothing Then
                param = sh_member.PassedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, param)

            If sh_member.Status IsNot Nothing Then
                param = sh_member.Status
            Else
                param = DBNull.Value
            End If
            ' Status is the last parameter. It matches the last placeholder and the last listed
            ' column.
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, param)

            Try
                ' Without a transaction the Database object runs the command on a connection it
                ' obtains itself. With one, the command is bound to the transaction's connection.
                If transaction Is Nothing Then

                    ' CInt converts the scope_identity() result, which arrives as a decimal
                    ' numeric value (for example 1017D), into the Integer key 1017 that is written
                    ' back to the ByRef MemberId.
                    MemberId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ' Running inside the caller's transaction means the new row, and its identity
                    ' value, belong to that transaction until the caller commits or rolls back.
                    MemberId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As System.Exception
                ' Any exception from execution or conversion propagates to the caller. MemberId
                ' keeps whatever value it had before the call.
                Throw ex
            Finally
                ' The connection is closed only when this method did not get a transaction. A
                ' transaction's connection belongs to the caller and must stay open for later
                ' commands and the commit.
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

#Region "Update Methods"

        ''' <summary>
        ''' Updates a record in the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal sh_member As Pelravia.Bank.Model.sh_Member) As Integer
            ' With no criteria the full overload builds a where clause on MemberId, so
            ' sh_member.MemberId must hold the key of the row to change.
            Return Update(sh_member, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' The transaction is used with the default connection string, and rows are matched by
            ' MemberId.
            Return Update(sh_member, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Criteria is Nothing here, so the row is still matched by sh_member.MemberId on the
            ' chosen connection and transaction.
            Return Update(sh_member, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal criteria As String) As Integer
            ' A non-empty criteria replaces the MemberId match. Every row that satisfies it
            ' receives the same set of values.
            Return Update(sh_member, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' This combines a custom where condition with a named connection string, without a
            ' transaction.
            Return Update(sh_member, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' This combines a custom condition with the caller's transaction on the default
            ' connection.
            Return Update(sh_member, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            ' Only the properties that have values are written, so the same method serves both
            ' full and partial updates. The rows affected are chosen either by sh_member.MemberId
            ' or by a caller-supplied condition. The result is the affected-row count, or 0
            ' without any database call when no property has a value.
            Dim db As Database

            ' The same rule picks the connection as in Insert: empty name means the configured
            ' default, anything else is a configured name.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand
            ' The builder first holds only the comma-separated SET assignments. The "update ...
            ' set" prefix is added later, so the emptiness checks below see only assignments.
            Dim sqlCommand As New StringBuilder

            ' A property that is Nothing is left out entirely, so that column keeps its stored
            ' value. Setting a property is how a caller chooses which columns change.
            If sh_member.MemberNo IsNot Nothing Then

                ' A comma is added only when an earlier assignment exists. For example, with only
                ' MemberNo and FirstName set, the text becomes "MemberNo = @MemberNo, FirstName =
                ' @FirstName".
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MemberNo = {0}", db.BuildParameterName("MemberNo"))
            End If

            If sh_member.RegistrationNo IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("RegistrationNo = {0}", db.BuildParameterName("RegistrationNo"))
            End If

            If sh_member.SocietyName IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("SocietyName = {0}", db.BuildParameterName("SocietyName"))
            End If

            ' String properties are included whenever they are not Nothing. Setting one to ""
            ' therefore writes an empty string rather than leaving the column alone.
            If sh_member.FirstName IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("FirstName = {0}", db.BuildParameterName("FirstName"))
            End If

            If sh_member.MiddleName IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MiddleName = {0}", db.BuildParameterName("MiddleName"))
            End If

            If sh_member.LastName IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastName = {0}", db.BuildParameterName("LastName"))
            End If

            If sh_member.Address1 IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Address1 = {0}", db.BuildParameterName("Address1"))
            End If

            If sh_member.Address2 IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Address2 = {0}", db.BuildParameterName("Address2"))
            End If

            If sh_member.Address3 IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Address3 = {0}", db.BuildParameterName("Address3"))
            End If

            If sh_member.City IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("City = {0}", db.BuildParameterName("City"))
            End If

            If sh_member.PhoneNo IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("PhoneNo = {0}", db.BuildParameterName("PhoneNo"))
            End If

            If sh_member.PinNo IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("PinNo = {0}", db.BuildParameterName("PinNo"))
            End If

            If sh_member.FaxNo IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("FaxNo = {0}", db.BuildParameterName("FaxNo"))
            End If

            ' Gender is included whenever it has a value, including the Int32.MinValue marker that
            ' the parameter section turns into NULL.
            If sh_member.Gender IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Gender = {0}", db.BuildParameterName("Gender"))
            End If

            If sh_member.BloodGroup IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("BloodGroup = {0}", db.BuildParameterName("BloodGroup"))
            End If

            If sh_member.Religion IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Religion = {0}", db.BuildParameterName("Religion"))
            End If

            If sh_member.Email IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Email = {0}", db.BuildParameterName("Email"))
            End If

            ' Dates are included whenever they have a value. A DateTime.MinValue here still adds
            ' the assignment, and the parameter section then sends NULL, which is how a caller
            ' clears a date column.
            If sh_member.BirthDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("BirthDate = {0}", db.BuildParameterName("BirthDate"))
            End If

            If sh_member.ResolNo IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("ResolNo = {0}", db.BuildParameterName("ResolNo"))
            End If

            If sh_member.ResolDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("ResolDate = {0}", db.BuildParameterName("ResolDate"))
            End If

            If sh_member.ApplicationDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("ApplicationDate = {0}", db.BuildParameterName("ApplicationDate"))
            End If

            If sh_member.RegistrationDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("RegistrationDate = {0}", db.BuildParameterName("RegistrationDate"))
            End If

            If sh_member.MembershipDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MembershipDate = {0}", db.BuildParameterName("MembershipDate"))
            End If

            If sh_member.MemberType IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("MemberType = {0}", db.BuildParameterName("MemberType"))
            End If

            If sh_member.CategoryId IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CategoryId = {0}", db.BuildParameterName("CategoryId"))
            End If

            If sh_member.CasteId IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CasteId = {0}", db.BuildParameterName("CasteId"))
            End If

            If sh_member.Occupation IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Occupation = {0}", db.BuildParameterName("Occupation"))
            End If

            If sh_member.Branch IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Branch = {0}", db.BuildParameterName("Branch"))
            End If

            If sh_member.Class IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                ' The column name Class is written without brackets in the SET text, unlike the
                ' bracketed names in the Insert column list.
                sqlCommand.AppendFormat("Class = {0}", db.BuildParameterName("Class"))
            End If

            If sh_member.UserId IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("UserId = {0}", db.BuildParameterName("UserId"))
            End If

            If sh_member.EnteredBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If

            If sh_member.PassedBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If

            If sh_member.Status IsNot Nothing Then

                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                ' Status is the last candidate. After it the builder holds every assignment this
                ' call will make.
                sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If

            ' No property had a value, so there is nothing to set. The method returns 0 rows
            ' affected without creating or running a command.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' An empty criteria matches the single row whose MemberId equals sh_member.MemberId,
            ' through a parameter added near the end of the method.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  MemberId = {0}", db.BuildParameterName("MemberId"))
            Else
                ' The criteria text is appended exactly as given, so it must be a valid SQL
                ' condition over sh_Member columns, for example "Branch = 3". It may match many
                ' rows.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted at position 0 only now, giving for example "update sh_Member
            ' set MemberNo = @MemberNo  where  MemberId = @MemberId".
            sqlCommand.Insert(0, "update sh_Member set ")

            ' From here on, every placeholder in the text needs a matching parameter, so each test
            ' below must use the same Nothing check as its SET block above.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' This mirrors the SET section: a parameter is added only for columns that were placed
            ' in the SET list.
            If sh_member.MemberNo IsNot Nothing Then

                ' Int32.MinValue (-2147483648) is the marker for "set this column to NULL". Any
                ' other value, for example 42, is written as given.
                If sh_member.MemberNo.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberNo"), DbType.Int32, sh_member.MemberNo)
                End If
            End If

            If sh_member.RegistrationNo IsNot Nothing Then

                If sh_member.RegistrationNo.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationNo"), DbType.Int32, sh_member.RegistrationNo)
                End If
            End If

            ' Strings have no NULL marker. A set string is always written as its text, and a
            ' column can be nulled this way only through a date or integer marker.
            If sh_member.SocietyName IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("SocietyName"), DbType.String, sh_member.SocietyName)
            End If

            If sh_member.FirstName IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("FirstName"), DbType.String, sh_member.FirstName)
            End If

            If sh_member.MiddleName IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("MiddleName"), DbType.String, sh_member.MiddleName)
            End If

            If sh_member.LastName IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("LastName"), DbType.String, sh_member.LastName)
            End If

            If sh_member.Address1 IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("Address1"), DbType.String, sh_member.Address1)
            End If

            If sh_member.Address2 IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("Address2"), DbType.String, sh_member.Address2)
            End If

            If sh_member.Address3 IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("Address3"), DbType.String, sh_member.Address3)
            End If

            If sh_member.City IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("City"), DbType.String, sh_member.City)
            End If

            If sh_member.PhoneNo IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("PhoneNo"), DbType.String, sh_member.PhoneNo)
            End If

            If sh_member.PinNo IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("PinNo"), DbType.String, sh_member.PinNo)
            End If

            If sh_member.FaxNo IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("FaxNo"), DbType.String, sh_member.FaxNo)
            End If

            ' Gender uses the Int32.MinValue marker like the other integer columns, so a caller
            ' sets Gender to Int32.MinValue to clear it.
            If sh_member.Gender IsNot Nothing Then

                If sh_member.Gender.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Gender"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Gender"), DbType.Int32, sh_member.Gender)
                End If
            End If

            If sh_member.BloodGroup IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("BloodGroup"), DbType.String, sh_member.BloodGroup)
            End If

            If sh_member.Religion IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("Religion"), DbType.String, sh_member.Religion)
            End If

            If sh_member.Email IsNot Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("Email"), DbType.String, sh_member.Email)
            End If

            ' A BirthDate of DateTime.MinValue becomes NULL in the database. Any other value, for
            ' example 1990-01-15, overwrites the stored date.
            If sh_member.BirthDate IsNot Nothing Then

                If sh_member.BirthDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BirthDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BirthDate"), DbType.DateTime, sh_member.BirthDate)
                End If
            End If

            ' ResolNo, an integer, uses the same Int32.MinValue-to-NULL marker as the other
            ' integer columns.
            If sh_member.ResolNo IsNot Nothing Then

                If sh_member.ResolNo.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ResolNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ResolNo"), DbType.Int32, sh_member.ResolNo)
                End If
            End If

            If sh_member.ResolDate IsNot Nothing Then

                If sh_member.ResolDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ResolDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ResolDate"), DbType.DateTime, sh_member.ResolDate)
                End If
            End If

            If sh_member.ApplicationDate IsNot Nothing Then

                If sh_member.ApplicationDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, sh_member.ApplicationDate)
                End If
            End If

            If sh_member.RegistrationDate IsNot Nothing Then

                If sh_member.RegistrationDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationDate"), DbType.DateTime, sh_member.RegistrationDate)
                End If
            End If

            If sh_member.MembershipDate IsNot Nothing Then

                If sh_member.MembershipDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MembershipDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MembershipDate"), DbType.DateTime, sh_member.MembershipDate)
                End If
            End If

            ' MemberType through Status all follow the same marker rule. Each parameter block
            ' pairs with the SET block of the same name.
            If sh_member.MemberType IsNot Nothing Then

                If sh_member.MemberType.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberType"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MemberType"), DbType.Int32, sh_member.MemberType)
                End If
            End If

            If sh_member.CategoryId IsNot Nothing Then

                If sh_member.CategoryId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CategoryId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CategoryId"), DbType.Int32, sh_member.CategoryId)
                End If
            End If

            If sh_member.CasteId IsNot Nothing Then

                If sh_member.CasteId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CasteId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CasteId"), DbType.Int32, sh_member.CasteId)
                End If
            End If

            If sh_member.Occupation IsNot Nothing Then

                If sh_member.Occupation.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Occupation"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Occupation"), DbType.Int32, sh_member.Occupation)
                End If
            End If

            If sh_member.Branch IsNot Nothing Then

                If sh_member.Branch.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Branch"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Branch"), DbType.Int32, sh_member.Branch)
                End If
            End If

            If sh_member.Class IsNot Nothing Then

                If sh_member.Class.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Class"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Class"), DbType.Int32, sh_member.Class)
                End If
            End If

            If sh_member.UserId IsNot Nothing Then

                If sh_member.UserId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Int32, sh_member.UserId)
                End If
            End If

            If sh_member.EnteredBy IsNot Nothing Then

                If sh_member.EnteredBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, sh_member.EnteredBy)
                End If
            End If

            If sh_member.PassedBy IsNot Nothing Then

                If sh_member.PassedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, sh_member.PassedBy)
                End If
            End If

            ' Status is the last column parameter. Only the key parameter may follow it.
            If sh_member.Status IsNot Nothing Then

                If sh_member.Status.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, sh_member.Status)
                End If
            End If

            ' The MemberId parameter is added only when the where clause uses it. With custom
            ' criteria, sh_member.MemberId is ignored.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("MemberId"), DbType.Int32, sh_member.MemberId)
            End If

            Try

                If (transaction Is Nothing) Then
                    ' ExecuteNonQuery returns the affected-row count. For example it is 1 when the
                    ' MemberId row exists and 0 when no row matches.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    ' Inside a transaction the change is visible to others only after the caller
                    ' commits.
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As System.Exception
                ' Errors reach the caller unchanged in type. No partial-success value is returned.
                Throw ex
            Finally
                ' As in Insert, only a connection not owned by a caller's transaction is closed
                ' here.
                If (transaction Is Nothing) Then
                    If (Not (dbCommand.Connection) Is Nothing) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal sh_member As Pelravia.Bank.Model.sh_Member) As Integer
            ' This deletes the row whose MemberId equals sh_member.MemberId. Criteria is Nothing,
            ' so the full overload uses the key path.
            Return Delete(sh_member, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' The key-based delete runs inside the caller's transaction, so it can be rolled back
            ' with the rest of that unit of work.
            Return Delete(sh_member, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' The key-based delete uses a named connection string and a transaction.
            Return Delete(sh_member, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            ' sh_member is passed as Nothing, so criteria must be non-empty. An empty criteria
            ' sends the full overload down the MemberId path, which reads MemberId from Nothing
            ' and throws a NullReferenceException.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' The same precondition holds: criteria must not be empty, because no member object is
            ' supplied.
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' A condition-based delete inside the caller's transaction. It removes every row that
            ' matches criteria.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal sh_member As Pelravia.Bank.Model.sh_Member, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            ' The delete is matched either on a MemberId parameter or on raw criteria text,
            ' executed with or without a transaction, and returns the deleted-row count. The
            ' sh_member argument is read only when criteria is empty.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlCommand As New StringBuilder

            ' AppendFormat with no placeholders behaves like Append here. The text has no braces,
            ' so nothing is formatted.
            sqlCommand.AppendFormat("delete from sh_Member")

            ' Empty criteria deletes exactly the row keyed by sh_member.MemberId. Any other text
            ' is used verbatim, for example "Status = 0" deletes every row with that status.
            If (String.IsNullOrEmpty(criteria)) Then
                sqlCommand.AppendFormat(" where MemberId =  {0}", db.BuildParameterName("MemberId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' This is the same test as when the where clause was built, so the placeholder and the
            ' parameter are always added together.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("MemberId"), DbType.Int32, sh_member.MemberId)
            End If

            Try
                If (transaction Is Nothing) Then
                    ' The result is the number of rows deleted: 0 when nothing matched, possibly
                    ' many with broad criteria.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As System.Exception
                Throw ex
            Finally
                ' Only a connection this call created is closed. A caller's transaction keeps its
                ' connection open.
                If (transaction Is Nothing) Then
                    If (Not (dbCommand.Connection) Is Nothing) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Select Methods"

        ''' <summary>
        ''' Retrieves a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.sh_Member)

            ' "select *" means every column of sh_Member is returned. BuildList then reads the
            ' columns it needs by name.
            Dim sqlQuery As New StringBuilder("select * from sh_Member")

            ' Only non-empty criteria add a where clause, so empty criteria returns the whole
            ' table. The text is appended as given.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery.Append(" where " + criteria)
            End If

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Declared outside the Try so that the Finally block can close the reader even when
            ' BuildList throws partway through.
            Dim dataReader As System.Data.Common.DbDataReader = Nothing

            Try
                ' The query runs as plain text without a transaction. The result of ExecuteReader
                ' is cast to DbDataReader, the type BuildList takes.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery.ToString()), System.Data.Common.DbDataReader)
                ' The whole result set is copied into model objects before the reader is closed,
                ' so the returned list does not depend on the open connection.
                Return BuildList(dataReader)
            Catch ex As System.Exception
                Throw ex
            Finally
                ' If ExecuteReader itself threw, dataReader is still Nothing, and this check
                ' avoids calling Close on it.
                If dataReader IsNot Nothing Then
                    If dataReader.IsClosed = False Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.sh_Member)
            ' With no criteria and the default connection, this returns every row of sh_Member.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a record from the 'sh_Member' table.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.sh_Member)
            ' This filters with the given condition on the default connection.
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a sh_MemberInfo object from the 'sh_Member' table based on a primary key values.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal memberid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.sh_Member
            ' The key is formatted into the condition as digits, for example memberid 42 gives
            ' "MemberId = 42", and the query returns a list even though at most one match is
            ' expected.
            Dim marketList As List(Of Pelravia.Bank.Model.sh_Member) = Retrieve(String.Format("MemberId = {0}", memberid), connectionStringName)

            ' A missing key yields Nothing instead of an exception, so callers must check for
            ' Nothing.
            If marketList.Count = 0 Then
                Return Nothing
            Else
                Return marketList(0)
            End If
        End Function

        ''' <summary>
        ''' Retrieves a sh_MemberInfo object from the 'sh_Member' table based on a primary key values.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal memberid As Integer) As Pelravia.Bank.Model.sh_Member
            ' The key lookup uses the configured default connection.
            Return RetrieveByKey(memberid, String.Empty)
        End Function

#End Region

#Region "Object Building Methods"

        ''' <summary>
        ''' Builds a 'sh_MemberInfo' object from a row in a data reader.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of Pelravia.Bank.Model.sh_Member)
            ' A new list is created per call. With no rows it comes back empty rather than
            ' Nothing, unlike ToListOfObjects.
            Dim sh_memberList As List(Of Pelravia.Bank.Model.sh_Member) = New List(Of Pelravia.Bank.Model.sh_Member)()

            Dim sh_member As Pelravia.Bank.Model.sh_Member

            ' Read advances one row at a time. Each row produces a fresh model object, so list
            ' entries never share state.
            While dataReader.Read()
                sh_member = New Pelravia.Bank.Model.sh_Member()

                ' Columns are read by name, so every listed column must be present in the result
                ' set. A column that holds NULL leaves the property at its default, which is
                ' Nothing for nullable properties.
                If IsDBNull(dataReader("MemberId")) = False Then
                    sh_member.MemberId = CInt(dataReader("MemberId"))
                End If

                ' CInt converts the stored integer. A MemberNo column of another numeric type is
                ' converted as long as its value fits in an Integer.
                If IsDBNull(dataReader("MemberNo")) = False Then
                    sh_member.MemberNo = CInt(dataReader("MemberNo"))
                End If

                If IsDBNull(dataReader("RegistrationNo")) = False Then
                    sh_member.RegistrationNo = CInt(dataReader("RegistrationNo"))
                End If

                If IsDBNull(dataReader("SocietyName")) = False Then
                    ' CStr is applied only after the DBNull check, so a NULL SocietyName stays
                    ' Nothing rather than becoming "".
                    sh_member.SocietyName = CStr(dataReader("SocietyName"))
                End If

                If IsDBNull(dataReader("FirstName")) = False Then
                    sh_member.FirstName = CStr(dataReader("FirstName"))
                End If

                If IsDBNull(dataReader("MiddleName")) = False Then
                    sh_member.MiddleName = CStr(dataReader("MiddleName"))
                End If

                If IsDBNull(dataReader("LastName")) = False Then
                    sh_member.LastName = CStr(dataReader("LastName"))
                End If

                If IsDBNull(dataReader("Address1")) = False Then
                    sh_member.Address1 = CStr(dataReader("Address1"))
                End If

                If IsDBNull(dataReader("Address2")) = False Then
                    sh_member.Address2 = CStr(dataReader("Address2"))
                End If

                If IsDBNull(dataReader("Address3")) = False Then
                    sh_member.Address3 = CStr(dataReader("Address3"))
                End If

                If IsDBNull(dataReader("City")) = False Then
                    sh_member.City = CStr(dataReader("City"))
                End If

                If IsDBNull(dataReader("PhoneNo")) = False Then
                    sh_member.PhoneNo = CStr(dataReader("PhoneNo"))
                End If

                If IsDBNull(dataReader("PinNo")) = False Then
                    sh_member.PinNo = CStr(dataReader("PinNo"))
                End If

                If IsDBNull(dataReader("FaxNo")) = False Then
                    sh_member.FaxNo = CStr(dataReader("FaxNo"))
                End If

                If IsDBNull(dataReader("Gender")) = False Then
                    ' Gender is read back as an Integer, matching the Int32 parameter used when
                    ' writing it.
                    sh_member.Gender = CInt(dataReader("Gender"))
                End If

                If IsDBNull(dataReader("BloodGroup")) = False Then
                    sh_member.BloodGroup = CStr(dataReader("BloodGroup"))
                End If

                If IsDBNull(dataReader("Religion")) = False Then
                    sh_member.Religion = CStr(dataReader("Religion"))
                End If

                If IsDBNull(dataReader("Email")) = False Then
                    sh_member.Email = CStr(dataReader("Email"))
                End If

                If IsDBNull(dataReader("BirthDate")) = False Then
                    ' CDate converts the stored date value. NULL dates stay Nothing rather than
                    ' becoming DateTime.MinValue.
                    sh_member.BirthDate = CDate(dataReader("BirthDate"))
                End If

                If IsDBNull(dataReader("ResolNo")) = False Then
                    sh_member.ResolNo = CInt(dataReader("ResolNo"))
                End If

                If IsDBNull(dataReader("ResolDate")) = False Then
                    sh_member.ResolDate = CDate(dataReader("ResolDate"))
                End If

                If IsDBNull(dataReader("ApplicationDate")) = False Then
                    sh_member.ApplicationDate = CDate(dataReader("ApplicationDate"))
                End If

                If IsDBNull(dataReader("RegistrationDate")) = False Then
                    sh_member.RegistrationDate = CDate(dataReader("RegistrationDate"))
                End If

                If IsDBNull(dataReader("MembershipDate")) = False Then
                    sh_member.MembershipDate = CDate(dataReader("MembershipDate"))
                End If

                If IsDBNull(dataReader("MemberType")) = False Then
                    sh_member.MemberType = CInt(dataReader("MemberType"))
                End If

                If IsDBNull(dataReader("CategoryId")) = False Then
                    sh_member.CategoryId = CInt(dataReader("CategoryId"))
                End If

                If IsDBNull(dataReader("CasteId")) = False Then
                    sh_member.CasteId = CInt(dataReader("CasteId"))
                End If

                If IsDBNull(dataReader("Occupation")) = False Then
                    sh_member.Occupation = CInt(dataReader("Occupation"))
                End If

                If IsDBNull(dataReader("Branch")) = False Then
                    sh_member.Branch = CInt(dataReader("Branch"))
                End If

                If IsDBNull(dataReader("Class")) = False Then
                    ' The Class property is filled from the Class column like any other integer.
                    sh_member.Class = CInt(dataReader("Class"))
                End If

                If IsDBNull(dataReader("UserId")) = False Then
                    sh_member.UserId = CInt(dataReader("UserId"))
                End If

                If IsDBNull(dataReader("EnteredBy")) = False Then
                    sh_member.EnteredBy = CInt(dataReader("EnteredBy"))
                End If

                If IsDBNull(dataReader("PassedBy")) = False Then
                    sh_member.PassedBy = CInt(dataReader("PassedBy"))
                End If

                If IsDBNull(dataReader("Status")) = False Then
                    sh_member.Status = CInt(dataReader("Status"))
                End If

                ' The object is added only after every column has been copied, so each entry is
                ' complete when it joins the list.
                sh_memberList.Add(sh_member)
            End While

            ' Rows appear in the order the database returned them. The select has no ORDER BY, so
            ' that order is not fixed.
            Return sh_memberList
        End Function

#End Region

#Region "Utility Methods"


        ''' <summary>
        ''' Creates a List of 'sh_MemberInfo' objects based on the given DataTable.
        ''' </summary>
        ''' <param name="dt">A DataTable.</param>
        ''' <returns>List of sh_Member objects</returns>
        ''' <remarks>Good for if you do a "Select *" from your table, or you want to use a stored procedure.</remarks>
        Public Overloads Shared Function ToListOfObjects(ByVal dt As System.Data.DataTable) As List(Of Pelravia.Bank.Model.sh_Member)
            ' An empty table returns Nothing, not an empty list, so callers must check for Nothing
            ' before using the result.
            If dt.Rows.Count = 0 Then Return Nothing

            Dim rowCount As Int32

            Dim sh_memberList As List(Of Pelravia.Bank.Model.sh_Member) = New List(Of Pelravia.Bank.Model.sh_Member)()
            ' This first instance exists only to obtain the model's type for reflection. Each row
            ' later gets its own new instance.
            Dim sh_member As New Pelravia.Bank.Model.sh_Member()
            Dim t As Type = sh_member.[GetType]()
            ' Every public property of the model is copied. The table must therefore have a column
            ' named exactly like each property, or row(pi.Name) throws.
            Dim propertInfos As Reflection.PropertyInfo() = t.GetProperties()
            Dim pi As Reflection.PropertyInfo

            Dim row As DataRow

            ' Rows are walked by index from 0 to Count - 1, so a table of 3 rows yields a list of
            ' 3 objects in table order.
            For rowCount = 0 To dt.Rows.Count - 1
                row = dt.Rows(rowCount)
                ' A fresh object per row keeps list entries independent. Reusing one instance
                ' would leave every entry pointing to the last row.
                sh_member = New Pelravia.Bank.Model.sh_Member()

                For Each pi In propertInfos
                    ' DBNull cells set the property to Nothing, which clears a nullable property
                    ' instead of trying to assign DBNull.
                    If row(pi.Name) Is DBNull.Value Then
                        pi.SetValue(sh_member, Nothing, Nothing)

                    Else
                        ' The cell value is assigned as is through reflection, so its runtime type
                        ' must fit the property type. For example, an Int32 cell fits an Integer?
                        ' property.
                        pi.SetValue(sh_member, row(pi.Name), Nothing)

                    End If
                Next
                sh_memberList.Add(sh_member)
            Next
            ' Clearing these locals only drops references. The returned list keeps its own
            ' objects.
            sh_member = Nothing
            propertInfos = Nothing
            Return sh_memberList
        End Function

        ''' <summary>
        ''' Creates a DataTable based on a list of 'sh_MemberInfo' objects.
        ''' </summary>
        ''' <param name="sh_memberList">A List of sh_MemberInfo objects.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks>Good if you want to return a single row.</remarks>
        Public Overloads Shared Function ToDataTable(sh_memberList As List(Of Pelravia.Bank.Model.sh_Member)) As DataTable
            ' An empty list returns Nothing rather than an empty table. Indexing item 0 on the
            ' next lines would otherwise fail.
            If sh_memberList.Count = 0 Then Return Nothing

            Dim row As DataRow
            Dim dt As DataTable

            Dim rowCount As Int32
            Dim columnCount As Int32

            ' The column set comes from the first item's runtime type. Every item is then read
            ' with these same properties.
            Dim propertInfos As Reflection.PropertyInfo() = sh_memberList(0).[GetType]().GetProperties()
            Dim sh_member As Pelravia.Bank.Model.sh_Member
            Dim pi As Reflection.PropertyInfo

            dt = New DataTable()

            ' columnCount starts at 0 by VB's default initialisation. One DataColumn is added per
            ' public property, in reflection order.
            While columnCount < propertInfos.Length
                pi = propertInfos(columnCount)

                ' DataColumn cannot take Nullable types, so generic property types are reduced to
                ' the type inside the brackets.
                If pi.PropertyType.IsGenericType Then
                    ' For Integer? the type name is "System.Nullable`1[System.Int32]". The
                    ' substring from "[" is "[System.Int32]", and removing the brackets gives
                    ' "System.Int32". Type.GetType is then called with throwOnError False and
                    ' ignoreCase True.
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic types such as String are used directly as the column type.
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If

                columnCount += 1
            End While

            ' rowCount also starts at 0, so one DataRow is added per list item, in list order.
            While rowCount < sh_memberList.Count
                sh_member = sh_memberList(rowCount)
                row = dt.NewRow()

                For Each pi In propertInfos
                    ' Properties that are Nothing are stored as DBNull.Value, the null form
                    ' DataTable cells use.
                    If pi.GetValue(sh_member, Nothing) Is Nothing Then
                        row(pi.Name) = DBNull.Value
                    Else
                        ' Otherwise the property value is stored in the column of the same name.
                        ' Its type matches the column type chosen above.
                        row(pi.Name) = pi.GetValue(sh_member, Nothing)

                    End If
                Next

                ' NewRow only creates a detached row, so it is added to the table here or it would
                ' be lost.
                dt.Rows.Add(row)

                rowCount += 1
            End While

            ' Releasing the locals leaves the returned table as the only holder of the rows.
            row = Nothing
            propertInfos = Nothing
            Return dt
        End Function

#End Region

    End Class

#End Region

End Namespace
